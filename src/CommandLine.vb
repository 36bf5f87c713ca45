''' <summary>
''' Turns start-up switches into registry entries. Switches match case-insensitively, except the
''' help forms. Only the first occurrence of each switch counts.
''' </summary>
Module CommandLine

    ' Přepínače podporované programem:
    '
    ' /?,-?,/help,-help                             Zobrazení nápovědy
    ' -N login_name -P Password                     Přihlášení pomocí přihlášovacího jména a hesla
    ' -DOMAIN                                       Login pomocí domény
    ' -I dial_number                                Volání / Ukončení hovoru
    ' -S                                            Volání do schránky
    ' -H                                            Zavěšení
    ' -F type forward_number                        Presměrování / Zrušení presměrování 
    ' -R                                            Spuštění dalšího programu (pokud již běží)
    ' -END                                          Ukončení programu


    ' Kontrola, zda již program neběží 
    ' Funkce kontroluje, zda již program neběží.
    Public Function PrevInstance() As Boolean

        ' Kontrola, zda již není spuštěna jiná instance programu
        Return UBound(Procesy.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0

    End Function

    ' Zpracování argumentů z příkazové řádky 
    ' Z argumentů získá zadané hodnoty a uloží je
    ' do registrů.
    Public Sub Zpracuj_CommandLine()

        Dim CMD() As String = GetCommandLineArgs()  ' Pole obsahující argumenty příkazové řádky
        Dim uname As String         ' Přihlašovací jméno uživatele
        Dim passwd As String        ' Heslo uživatele
        Dim dompos As Integer       ' Index v command line - výskyt "-domain"
        Dim dial_number As String   ' Předávané volané číslo
        Dim dialschr As Integer     ' Zadán přepínač vytáčení ze schránky
        Dim hang_down As Integer    ' Zadán přepínač zavěsit
        Dim runagain As Integer     ' Zadán přepínač runagain
        Dim exitprog As Integer     ' Zadán přepínač exit - končit po provedení požadavku
        Dim forw_num As String      ' Předávané číslo při přesměrování
        Dim forw_type As String     ' Předávaný typ přesměrování
        Dim zmena As String         ' Pomocná proměnná

        ' Kontrola zda program nebyl spuštěn s argumentem pro zobrazení nápovědy
        If Len(Array.Find(CMD, AddressOf Help)) Then

            ' Array.Find returns Nothing when no help switch matches, and Len(Nothing) is 0. The
            ' help forms must match exactly, so /HELP is not recognised.
            zmena = "Help"
            RegSet(zmena, "1", "Debug")

            frmClientDORMETOR.Hide()

            ' After this box, End stops the process, so no other switch is processed or stored.
            MsgBox(My.Resources.Resource1.Cmd_Help + vbCrLf + vbCrLf + "/?,-?,/help,-help" + vbTab + My.Resources.Resource1.Cmd_Help1 + vbCrLf + _
                    "-N login_name -P Password" + vbTab + My.Resources.Resource1.Cmd_Login + vbCrLf + _
                    "-DOMAIN" & vbTab & vbTab & My.Resources.Resource1.Cmd_Domain & vbCrLf + _
                    "-I dial_number" + vbTab + My.Resources.Resource1.Cmd_Dial + vbCrLf + _
                    "-S " + vbTab + My.Resources.Resource1.Cmd_DialSchr + vbCrLf + _
                    "-H" + vbTab + vbTab + My.Resources.Resource1.Cmd_HangDown + vbCrLf + _
                    "-F type forward_number" + vbTab + My.Resources.Resource1.Cmd_Forward + vbCrLf + _
                    My.Resources.Resource1.Cmd_CallInt + vbCrLf + My.Resources.Resource1.Cmd_CallExt + vbCrLf + My.Resources.Resource1.Cmd_CallBusy + vbCrLf + My.Resources.Resource1.Cmd_CallNoResp + vbCrLf + My.Resources.Resource1.Cmd_CallBusyOrNoResp + vbCrLf + My.Resources.Resource1.Cmd_CallForwardP + vbCrLf + _
                    "-END" + vbTab + vbTab + My.Resources.Resource1.Cmd_End + vbCrLf + _
                    "-R " + vbTab + My.Resources.Resource1.Cmd_RunMore, _
                    MsgBoxStyle.Information, My.Resources.Resource1.Cmd_MsgboxTitle)

            End

        Else

            zmena = "Help"
            RegSet(zmena, "0", "Debug")

        End If

        ' Získání jména a hesla pro přihlášení
        uname = Argument(CMD, Array.FindIndex(CMD, AddressOf Login))
        ' Argument takes the element right after the switch even if it is another switch, so "-N
        ' -P x" yields "-P" as the name.
        passwd = Argument(CMD, Array.FindIndex(CMD, AddressOf CommandLine.Passwd))
        dompos = Array.FindIndex(CMD, AddressOf Domain)

        ' Zjištění indexů v command line pro parametry -I, -S, -H, -R, -END, -F
        dial_number = Argument(CMD, Array.FindIndex(CMD, AddressOf Dial))
        ' Each of these holds the first index of its switch, or -1 when absent. Every later test
        ' compares against -1.
        dialschr = Array.FindIndex(CMD, AddressOf DialSchranka)
        hang_down = Array.FindIndex(CMD, AddressOf HangDown)
        runagain = Array.FindIndex(CMD, AddressOf SecondRun)
        exitprog = Array.FindIndex(CMD, AddressOf EndProgram)
        forw_type = Argument(CMD, Array.FindIndex(CMD, AddressOf Presmerovani))
        forw_num = Argument2(CMD, Array.FindIndex(CMD, AddressOf Presmerovani))

        ' Pokud již program neběží, nebo byl zadán přepínač pro spuštění další instance programu
        If Not PrevInstance() Or runagain <> -1 Then
            ' Pokud běží program pak nebude zpracováno přihlášení, zpracuje se CallData
            If dompos <> -1 Then
                ' Login handling runs only when no other copy is running or -R is given. With
                ' -DOMAIN, any name and password are not stored.
                CMD_Domain = True
            Else
                ' Uložení načtených příkazů login jména, hesla, autologinu, a informace o CommandLine
                If uname.Length <> 0 Then LogonName = uname
                ' Name and password are stored independently. An empty value means the switch was
                ' not given, and the stored value is then left as is.
                If passwd.Length <> 0 Then Password = passwd
                ' Pokud byli zadány parametry přihlášení pak se nastaví proměnná CMD_Logon
                If (uname.Length <> 0) And (passwd.Length <> 0) Then CMD_Logon = True
            End If

            ' Nastavení proměnné CommandLine 
            ' True - program je spuštěn z příkazové řádky
            ' False - program je spuštěn z prohlížeče
            zmena = "AutoCommand"
            ' AutoCommand is set to "1" only when this copy may run itself. It is never reset to
            ' "0" here.
            RegSet(zmena, "1", "CMD")
        End If

        ' Uložení příkazu pro zavěšení, vytočení, vytočení ze schránky, presměrování v případě spuštění programu z příkazové řádky
        If hang_down <> -1 Then
            ' Only one call action is stored: -H takes precedence over -I, which takes precedence
            ' over -S.
            zmena = "HangDown"
            RegSet(zmena, "1", "CMD")
            Cmd_Line = True
        ElseIf dial_number.Length <> 0 Then
            zmena = "Dial"
            RegSet(zmena, dial_number, "CMD")
            Cmd_Line = True
        ElseIf dialschr <> -1 Then
            zmena = "Dial"
            ' The clipboard text is stored as the number to dial. With no text on the clipboard,
            ' this is an empty string.
            RegSet(zmena, System.Windows.Forms.Clipboard.GetText(System.Windows.Forms.TextDataFormat.Text), "CMD")
            Cmd_Line = True
        End If

        ' The value after -F is the forward type and the one after that is the number. For
        ' example, "-F 3 123" stores ForwardType "11" and ForwardNumber "123". Val gives 0 for a
        ' missing or non-numeric type, so nothing is stored then.
        If Val(forw_type) >= 1 And Val(forw_type) <= 6 Then
            zmena = "ForwardType"
            RegSet(zmena, (Val(forw_type) + 8).ToString, "CMD")
            If forw_num.Length <> 0 Then
                zmena = "ForwardNumber"
                ' Argument2 returns "" when the number is missing or starts with "-", so a type
                ' can be stored without a number.
                RegSet(zmena, forw_num, "CMD")
            End If
            Cmd_Line = True
        End If

        ' Ukončí program po provedení požadavků příkazové řádky
        If exitprog <> -1 Then
            ' -END is recorded alongside any other request; it does not replace it.
            zmena = "End"
            RegSet(zmena, "1", "CMD")
            Cmd_Line = True
        End If

        ' Pokud běží další instance programu ( -r )
        If PrevInstance() And runagain = -1 Then
            ' Požádá DORMETOR o zvětšení
            zmena = "WindowState"
            ' PrevInstance counts processes with this one's name, so more than one means another
            ' copy is running. Without -R, this copy leaves WindowState "1" and the requests above
            ' in the registry and exits.
            RegSet(zmena, "1", "CMD")
            End
        End If

    End Sub

    Private Function GetCommandLineArgs() As String()

        ' Funkce vrací všechny argumenty z příkazové řádky včetně názvu programu
        Dim args As String
        ' Splitting on single spaces means doubled spaces give empty elements and quoted values
        ' are cut at their spaces.
        Dim sep As String = " "
        Dim zmena As String

        ' Command() holds only the arguments, not the program path. An empty command line splits
        ' to one empty element.
        args = Command()

        ' Debug informace do registrů (seznam argumentů z příkazové řádky, bez hesla)
        Dim logArgs() As String = args.Split(sep.ToCharArray())
        ' The loop stops one before the last element so that i + 1 stays in range. A trailing -P
        ' has nothing after it to mask.
        For i As Integer = 0 To logArgs.GetUpperBound(0) - 1
            If Passwd(logArgs(i)) Then logArgs(i + 1) = "***"
        Next
        zmena = "Arguments"
        RegSet(zmena, String.Join(sep, logArgs), "Debug")

        ' Splitting again keeps the masked copy used for the log from changing the returned
        ' values.
        Return (args.Split(sep.ToCharArray()))

    End Function

    ' Zjištění zda nebyl zadán parametr pro zobrazení nápovědy

    Private Function Help(ByVal Args As String) As Boolean

        ' Funkce kontroluje zda argument programu z

        ' příkazové řádky je přepínač pro zobrazení nápovědy

        ' Pokud byl přepínač pro nápovědu nalezen funkce vrací True

        ' jinak funkce vrací False.

        ' Všechny možné variatny kombinací přepínače "help" jsou

        ' testovány a porovnávány pro případ /? -? /help a -help

        If (Args = "/?") Or _
            (Args = "-?") Or _
            (Args = "/help") Or _
            (Args = "-help") Then

            ' V případě testování je nějaký z přepínačů nápovědy roven Args

            ' funkce vrací True

            Return True

        Else

            ' Pokud nebyl zapnut žádný z přepínačů nápovědy, funkce vrací False

            Return False

        End If

    End Function




    ' Zjištění zda nebylo zadano Login jmeno

    Private Function Login(ByVal Args As String) As Boolean

        ' Kontroluje zda argument Args je přepínač

        ' pro zadání LoginName (-N)

        ' Pokud testovaný parametr není LoginName

        ' funkce vrací False

        If (Args.ToUpper() = "-N") Then

            Return True

        Else

            Return False

        End If

    End Function




    ' Zjištění zda nebylo zadáno Password jméno

    Private Function Passwd(ByVal Args As String) As Boolean

        ' Kontroluje zda argument Args je přepínač

        ' pro zadání Password (-P)

        ' Pokud testovaný parametr není Password

        ' funkce vrací False.

        If (Args.ToUpper() = "-P") Then

            Return True

        Else

            Return False

        End If

    End Function

    ' Zjištění zda nebylo zadáno DOMAIN jméno

    Private Function Domain(ByVal Args As String) As Boolean
        'Pokud testovaný parametr není -domain funkce vrací false
        If Args.ToUpper = "-DOMAIN" Then
            Return True
        Else
            Return False
        End If
    End Function
    ' Zjistění zda bylo zadáno telefonní číslo
    Private Function Dial(ByVal Args As String) As Boolean
        ' Kontroluje zda argument Args je přepínač
        ' pro zadání volaného čísla (-I)
        ' Pokud testovaný parametr není v pořádku
        ' funkce vrací False
        If Args.ToUpper = "-I" Then
            Return True
        Else
            Return False
        End If
    End Function

    ' Zjistění zda byl zadán parametr pro vytočení čísla ze schránky
    Private Function DialSchranka(ByVal Args As String) As Boolean
        ' Kontroluje zda argument Args je přepínač
        ' pro zadání volaného čísla (-S)
        ' Pokud testovaný parametr není v pořádku
        ' funkce vrací False
        If Args.ToUpper = "-S" Then
            Return True
        Else
            Return False
        End If
    End Function

    ' Zjistění zda budez zkladán parametr pro hang down
    Private Function HangDown(ByVal Args As String) As Boolean
        ' Kontroluje zda argument Args je přepínač
        ' pro zavěšení (-H)
        ' Pokud testovaný parametr není v pořádku
        ' funkce vrací False
        If Args.ToUpper = "-H" Then
            Return True
        Else
            Return False
        End If
    End Function

    ' Zjistění zda bylo parametr pro druhé spuštění
    Private Function SecondRun(ByVal Args As String) As Boolean
        ' Kontroluje zda argument Args je přepínač
        ' pro spuštění další instance (-R)
        ' Pokud testovaný parametr není v pořádku
        ' funkce vrací False
        If Args.ToUpper = "-R" Then
            Return True
        Else
            Return False
        End If
    End Function

    ' Zjistění zda byl pořádek pro End programu
    Private Function EndProgram(ByVal Args As String) As Boolean
        ' Kontroluje zda argument Args je přepínač
        ' pro ukončení programu (-END)
        ' Pokud testovaný parametr není v pořádku
        ' funkce vrací False
        If Args.ToUpper = "-END" Then
            Return True
        Else
            Return False
        End If
    End Function

    ' Zjistenní zda byl zadán parametr pro přesměrování
    Private Function Presmerovani(ByVal Args As String) As Boolean
        ' Kontroluje zda argument Args je přepínač
        ' pro přesměrování (-F)
        ' Pokud testovaný parametr není v pořádku
        ' funkce vrací False
        If Args.ToUpper = "-F" Then
            Return True
        Else
            Return False
        End If
    End Function

    ' Funkce pro načtení hodnoty za zadaným argumentem
    Private Function Argument(ByVal Args() As String, ByVal Index As Integer) As String

        ' Kontroluje pokud je v příkazové řádce zadán argument s parametrem
        ' pokud ANO, vrací hodnotu parametru
        ' pokud ne vrací prázdný řetězec
        If Index < Args.GetUpperBound(0) And Index <> -1 Then
            ' Index -1 must be excluded explicitly, since -1 is less than any upper bound of 0 or
            ' more. A switch in last place returns "".
            Return Args(Index + 1)
        Else
            Return ""
        End If

    End Function

    ' Funkce pro načtení hodnoty za zadaným argumentem
    Private Function Argument2(ByVal Args() As String, ByVal Index As Integer) As String

        ' Kontroluje pokud je v příkazové řádce zadán argument s parametrem
        ' pokud ANO, vrací hodnotu parametru
        ' pokud ne vrací prázdný řetězec
        If Index + 1 < Args.GetUpperBound(0) And Index <> -1 Then
            ' Index + 1 < upper bound guarantees that Index + 2 exists. A value starting with "-"
            ' is taken as the next switch, not a parameter.
            If Left(Args(Index + 2), 1) = "-" Then
                Return ""
            Else
                Return Args(Index + 2)
            End If
        Else
            Return ""
        End If
    End Function
End Module
