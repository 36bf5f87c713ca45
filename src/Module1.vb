' Holds module-wide state and helpers shared by the client. The fields cover call windows, search
' state, login and station data, Win32 hotkey values and call-state codes. The helpers read and
' write per-user registry settings, format times and text, produce random test values and write a
' log. Every registry helper works under one fixed path in HKEY_CURRENT_USER, with an optional
' subkey added to it. Errors reach the log through Vyjimka, which can first show a message box and
' then calls ErrorFile. ErrorFile stamps each entry with the current Mpobocka value.
Imports System.Net.Dns


Module Module1
    Friend Structure CALLFORM
        Dim Frm As frmCall
        Dim ID As Integer
    End Structure
    ''' <summary>
    ''' Eleven slots, indices 0 to 10, because the number in a VB array declaration is the upper
    ''' bound.
    ''' </summary>
    Friend OknaCall(10) As CALLFORM
    Friend OknoSearch As CALLFORM
    Friend TESTNET_LastTimeSend As Date
    Friend TESTNET_LastTimeReceive As Date
    Friend SASkupiny As String
    Friend Structure Hledej
        Dim Hodnota As Boolean
        Dim Seznam As Integer
        Dim Radek As Integer
        Dim Index As Integer
        Dim SubSearch As Integer
        Dim Nazev As String
    End Structure

    Friend FindText As String
    Friend FindTyp As Integer
    ''' <summary>
    ''' Kept at module level, so one Hledej result lasts from one search to the next.
    ''' </summary>
    Friend FindLast As Hledej

    Friend Lang As Integer = 0
    Friend CALLModul As Boolean
    Friend CallSA_Modul As Boolean
    Friend Typ_PBX As String = "3000"
    Friend Opakovat As Long
    Friend Verze As String
    Friend LogonName As String
    Friend Password As String
    Friend Mpobocka As String = ""
    Friend AktStavPobocky As Integer = 888
    ''' <summary>
    ''' Eleven flags, indices 0 to 10.
    ''' </summary>
    Friend Opravneni(10) As Boolean
    Friend Verze_Server As String = ""
    Friend Zobrazeni As Integer = 34521
    Friend Presmerovani As String = ""
    Friend Cmd_Line As Boolean = False
    Friend CMD_Login_Stav As Integer = 0
    Friend Visible_frmEditAddContacts As Boolean = False
    Friend CMD_Domain As Boolean = False
    Friend CMD_Logon As Boolean = False
    Friend ReceiveNETData As Boolean = True
    Friend Pravo_VlastniSeznam As Boolean = False
    Friend Pravo_CentralniSeznam As Boolean = False
    Friend Seznam_Number As String = ""
    Friend Max_IntPobocky As Long = 8
    Friend MazaniHistoriePotvrzeno As Boolean = False
    Friend MazaniHistoriePoprve As Boolean = True
    Friend Statni As String = "0"
    ''' <summary>
    ''' Win32 modifier flags for hotkey registration, combined with Or; WM_HOTKEY is the message id
    ''' sent when a registered hotkey fires.
    ''' </summary>
    Public Const MOD_ALT = &H1
    Public Const MOD_CONTROL = &H2
    Public Const MOD_SHIFT = &H4
    Public Const MOD_WIN = &H8
    Public Const WM_HOTKEY = &H312

    ''' <summary>
    ''' Call-state codes 0 to 13; the number in each name matches its value.
    ''' </summary>
    Friend Const S00_conferenceState As Integer = 0
    Friend Const S01_ringState As Integer = 1
    Friend Const S02_talkState As Integer = 2
    Friend Const S03_idleState As Integer = 3
    Friend Const S04_dialState As Integer = 4
    Friend Const S05_busyState As Integer = 5
    Friend Const S06_blockedState As Integer = 6
    Friend Const S07_holdState As Integer = 7
    Friend Const S08_consultationState As Integer = 8
    Friend Const S09_externalState As Integer = 9
    Friend Const S10_originatedState As Integer = 10
    Friend Const S11_ringbackState As Integer = 11
    Friend Const S12_holdingState As Integer = 12
    Friend Const S13_unknownState As Integer = 13

    Private Const RegDalsaRio As String = "Software\Dralanix-soft\Manager HiPath Client\"


    Friend Sub RegSet(ByRef Key As String, ByVal Value As String, Optional ByVal Subkey As String = "")
        Dim mKey As Microsoft.Win32.RegistryKey
        Dim mSubKey As Microsoft.Win32.RegistryKey

        ' CreateSubKey opens the key if it exists and creates it if not, so the first write on a
        ' new profile works.
        mKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegDalsaRio)
        mSubKey = mKey.CreateSubKey(Subkey)

        mSubKey.SetValue(Key, Value)
        mSubKey.Close()

        mKey.Close()
    End Sub
    ''' <summary>
    ''' A missing key returns DefaultValue at once; a missing value also gives DefaultValue, through
    ''' GetValue's default argument.
    ''' </summary>
    Friend Function RegGet(ByVal Key As String, Optional ByVal DefaultValue As String = "", Optional ByVal Subkey As String = "") As String
        Dim mKey As Microsoft.Win32.RegistryKey


        ' The base path ends in a backslash, so Subkey is added as a child path, the same place
        ' RegSet writes to.
        mKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegDalsaRio & Subkey, False)

        If mKey Is Nothing Then
            Return DefaultValue
        Else
            RegGet = mKey.GetValue(Key, DefaultValue)
            mKey.Close()
        End If

    End Function

    ''' <summary>
    ''' Deletes a named value, not a key; an absent key exits early, and passing False to
    ''' DeleteValue means an absent value raises nothing.
    ''' </summary>
    Friend Sub RegDeleteKey(ByRef Key As String, Optional ByVal Subkey As String = "")

        Dim mKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegDalsaRio & Subkey, True)

        If mKey Is Nothing Then Exit Sub

        mKey.DeleteValue(Key, False)

        mKey.Close()
    End Sub


    ''' <summary>
    ''' Builds nine random digits, each 0 to 9; Randomize reseeds the generator from the timer on
    ''' every call.
    ''' </summary>
    Public Function GenerujTelCislo() As String
        GenerujTelCislo = ""
        Dim i As Long
        Randomize()
        For i = 1 To 9
            GenerujTelCislo = GenerujTelCislo & Trim(Str(CInt(Int(10 * Rnd()))))
        Next i

    End Function

    Public Function GenerujJmena() As String
        Dim JmenaA() As String = {"Adélka", "Láďa", "Karel", "Venca", "Franta", "Luďa", "Jaromír", "Kuba", "Jirka", "Pepa", "Luboš"}
        Dim JmenaB() As String = {"Amálka", "Cín", "Karel", "Venca", "Franta", "Luďa", "Jaromír", "Kuba", "Jirka", "Pepa", "Luboš"}
        Randomize()

        GenerujJmena = ""
        ' Int(11 * Rnd()) gives 0 to 10, which covers both eleven-entry arrays; the result is a
        ' JmenaB entry, a space, then a JmenaA entry.
        GenerujJmena = JmenaB(Int(11 * Rnd())) & " " & JmenaA(Int(11 * Rnd()))
    End Function
    ''' <summary>
    ''' Turns a count of seconds into [h:]mm:ss, with the hour part dropped when it is zero; for
    ''' example, "3725" gives "1:02:05" and "59" gives "00:59".
    ''' </summary>
    Friend Function PrevedCisloNaCas(ByVal Cislo As String) As String
        ' \ binds tighter than Mod, and Mod tighter than &, so each number is worked out before
        ' "00" is put in front; Right then keeps the last two digits.
        PrevedCisloNaCas = CStr(IIf(Val(Cislo) \ 3600 = 0, "", (Val(Cislo) \ 3600 & ":"))) & Microsoft.VisualBasic.Right("00" & Val(Cislo) \ 60 Mod 60, 2) & ":" & Microsoft.VisualBasic.Right("00" & CLng(Val(Cislo)) Mod 60, 2)
    End Function
    ''' <summary>
    ''' Trims the text, then replaces each CRLF with Cim; for example, "a" CRLF "b" becomes "a,b".
    ''' </summary>
    Friend Function Nahrad_CRLF(ByVal Co As String, Optional ByVal Cim As String = ",") As String
        Dim Pom As String = Co
        Dim i As Integer
        Pom = Trim(Pom)
        i = InStr(1, Pom, vbCrLf, vbTextCompare)
        ' Parsed as (i = 0) = False, so the loop runs while a CRLF is still found.
        Do While i = 0 = False
            ' Keeps the text before the CRLF and the Len - i - 1 characters after its two
            ' characters.
            Pom = Mid(Pom, 1, i - 1) & Cim & Mid(Pom, i + 2, Len(Pom) - i - 1)
            i = InStr(1, Pom, vbCrLf, vbTextCompare)
        Loop
        Nahrad_CRLF = Pom
    End Function

    ''' <summary>
    ''' Appends one line to CTIClient.log in the current directory; if that open fails, it tries the
    ''' same file name in the user's temp folder. If both fail, nothing is written and no error is
    ''' raised.
    ''' </summary>
    Public Sub ErrorFile(ByVal Zapis As String)
        Dim intFNum As Integer
        Dim Povedlo As Boolean = False
        Try
            intFNum = FreeFile()
            FileOpen(intFNum, "CTIClient.log", OpenMode.Append, OpenAccess.Write)
            Povedlo = True
        Catch ex As Exception
            Povedlo = False
            ' Err is set when the Catch block runs, so the fallback is only tried when it holds a
            ' non-zero error number.
            If Err.Number Then
                FileClose(intFNum)
                Try
                    intFNum = FreeFile()
                    FileOpen(intFNum, FileIO.SpecialDirectories.Temp & "\CTIClient.log", OpenMode.Append, OpenAccess.Write)
                    Povedlo = True
                Catch
                    Povedlo = False
                    FileClose(intFNum)
                    Exit Sub
                End Try
            End If
        End Try
        If Povedlo Then
            ' Each entry starts with the current time, the host name from Dns.GetHostName and the
            ' station in Mpobocka.
            PrintLine(intFNum, Now & " Computer:" & GetHostName() & ",Station:" & Mpobocka & " - " & Zapis)
            FileClose(intFNum)
        End If
    End Sub
    ''' <summary>
    ''' Expects six "X"-separated numbers in the order year, month, day, hour, minute, second.
    ''' </summary>
    Friend Function LAN_Date(ByVal Date_LAN As String) As Date
        Try
            Dim SD() As String = Split(Date_LAN, "X")

            Return New Date(Val(SD(0)), Val(SD(1)), Val(SD(2)), Val(SD(3)), Val(SD(4)), Val(SD(5)))
        Catch ex As Exception
            LAN_Date = Now
            Vyjimka(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Always logs the exception message, source and stack; the message box appears only when
    ''' TO_MsgBox is True, which is the default.
    ''' </summary>
    Friend Sub Vyjimka(ByVal [Except] As Exception, Optional ByVal TO_MsgBox As Boolean = True)
        If TO_MsgBox Then MsgBox("Nastala chyba :" & [Except].Message & "; Source: " & [Except].Source & "; Stack:" & [Except].StackTrace, MsgBoxStyle.Critical, "Error")
        ErrorFile("Nastala chyba :" & [Except].Message & "; Source: " & [Except].Source & "; Stack:" & [Except].StackTrace)
    End Sub


End Module
