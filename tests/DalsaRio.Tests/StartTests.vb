Imports DalsaRio

Public Class StartTests
    <Fact>
    Public Sub MainWindowConnectsAndLogsIn()
        Klient.Start()
        ' The assertions run on the program's thread, and Run rethrows any failure, failing this
        ' test.
        Ui.Run(Sub()
                   Assert.True(Okno.ClientSock.Connected)
                   Assert.Equal("201", Mpobocka)
               End Sub)
    End Sub
End Class
