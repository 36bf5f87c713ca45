' Turns global hot keys into calls to RozhraniServer.Pob_Dial. RegisterKeyClipboard registers id
' 100 from registry settings, RegisterKeyShort registers ids 101 to 112 from the first twelve rows
' of dt_Key, and UnregisteredKey removes them all. WndProc dispatches each WM_HOTKEY message by
' its id. Id 100 calls ClSCopy.SendCopy, dials the clipboard text and may then put the earlier
' clipboard content back. Ids 101 to 112 dial column 0 of the matching dt_Key row.
Imports System.Runtime.InteropServices
Imports System.Threading

Partial Public Class frmClientDORMETOR
    Inherits System.Windows.Forms.Form

    'http://www.vbforums.com/showthread.php?135175-Fastest-way-to-detect-keypresses
    'http://msdn.microsoft.com/en-us/library/windows/desktop/ms646360(v=vs.85).aspx VirtualKeys
#Region "Zprávy"
    Private Shared DataReceived As Boolean = False
#End Region
    Private Shared CasTimerNET As Integer = 10

#Region "Key in front"
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        ' WParam carries the id given to RegisterHotKey, so the ids here must match those used by
        ' the register methods.
        If m.Msg = WM_HOTKEY Then

            Dim myKey As IntPtr = m.WParam


            Select Case myKey.ToString
                Case "100"          'přiklad pro clipboard
                    Dim ClSec As ClSCopy
                    Dim iData As IDataObject
                    Dim PuvodniData As Object
                    Dim PuvodniFormat As String

                    PuvodniFormat = ""
                    PuvodniData = Nothing

                    ' An empty clipboard gives Nothing under Mono, an empty data object on Windows.
                    iData = If(Clipboard.GetDataObject, New DataObject)

                    If iData.GetFormats.Count <> 0 Then
                        ' Only the first format is saved, so only that one format can be written
                        ' back afterwards.
                        PuvodniFormat = iData.GetFormats(True)(0)
                        If iData.GetDataPresent(PuvodniFormat) Then
                            PuvodniData = iData.GetData(PuvodniFormat)
                        End If
                    End If

                    ClSec = New ClSCopy
                    ClSec.SendCopy()
                    ' The pause gives the copy time to reach the clipboard before its text is
                    ' read.
                    Application.DoEvents()
                    Threading.Thread.Sleep(200)
                    RozhraniServer.Pob_Dial(Clipboard.GetText)
                    If iData.GetFormats.Count <> 0 Then
                        ' Restoring happens only when the Clipboard value under Konstanty is not
                        ' "0"; with the default "0" the new text stays.
                        If RegGet("Clipboard", "0", "Konstanty") <> "0" Then
                            Clipboard.SetData(PuvodniFormat, PuvodniData)
                        End If
                        iData = Nothing
                    End If
                Case "101", "102", "103", "104", "105", "106", "107", "108", "109", "110", "111", "112"
                    ' Example: id 103 dials row 2, column 0 of dt_Key.
                    RozhraniServer.Pob_Dial(dt_Key.Rows(CInt(Val(myKey.ToString)) - 101).Item(0).ToString)
            End Select
        End If
        MyBase.WndProc(m)
    End Sub

    Friend Sub RegisterKeyClipboard()
        Dim WriteKeyShort As Integer
        Dim WriteKeyFlag As Integer

        ' Val turns a missing or non-numeric entry into 0, and then id 100 is not registered.
        WriteKeyShort = Val(RegGet("Key", "0", "ShortKey"))
        WriteKeyFlag = Val(RegGet("KeyFlag", "0", "ShortKey"))
        If WriteKeyShort <> 0 Then
            RegisterHotKey(Me.Handle, 100, WriteKeyFlag, WriteKeyShort)
        End If
    End Sub
    Friend Sub RegisterKeyShort()
        Dim registeredKeyFlag As Integer
        For i As Integer = 0 To 11
            Dim WriteKeyShortdt As Integer = CInt(dt_Key.Rows(i)(2))
            ' Example: with Alt and Shift checked the flags are 1 + 4 = 5.
            registeredKeyFlag = IIf(CBool(dt_Key.Rows(i)(3)), MOD_ALT, 0) + IIf(CBool(dt_Key.Rows(i)(4)), MOD_CONTROL, 0) + IIf(CBool(dt_Key.Rows(i)(5)), MOD_SHIFT, 0) + IIf(CBool(dt_Key.Rows(i)(6)), MOD_WIN, 0)  'alt 1 ctrl 2 shift 4 win 8
            If WriteKeyShortdt <> 0 Then
                RegisterHotKey(Me.Handle, 101 + i, registeredKeyFlag, WriteKeyShortdt)
            End If

        Next
    End Sub
    Friend Sub UnregisteredKey()
        ' Every id from 100 to 112 is released, whether or not it was registered.
        For i As Integer = 100 To 112  'clipboard plus 12
            UnregisterHotKey(Me.Handle, i)
        Next
    End Sub
#End Region

End Class
