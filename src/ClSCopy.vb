''' <summary>
''' Copies the selection of the window that has the focus to the clipboard, by sending it the
''' copy keystroke (Ctrl+C).
''' </summary>
Public Class ClSCopy
    Public Sub SendCopy()
        SendKeys.SendWait("^c")
    End Sub
End Class
