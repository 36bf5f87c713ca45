' Stand-in for Process.GetProcessesByName where the program runs under Mono: there every other Mono
' process is named "mono-sgen", so another running copy is never found by the program's name. On
' Linux a program's processes are found instead by the program file that Mono runs for them.
Friend Module Procesy
    Friend Function GetProcessesByName(ByVal Jmeno As String) As Process()
        If Environment.OSVersion.Platform <> PlatformID.Unix Then Return Process.GetProcessesByName(Jmeno)
        Dim Nalezene As New List(Of Process)
        For Each Adresar As String In IO.Directory.GetDirectories("/proc")
            Try
                For Each Argument As String In IO.File.ReadAllText(Adresar & "/cmdline").Split(ChrW(0))
                    If Argument.EndsWith(".exe") AndAlso IO.Path.GetFileNameWithoutExtension(Argument) = Jmeno Then
                        Nalezene.Add(Process.GetProcessById(CInt(IO.Path.GetFileName(Adresar))))
                        Exit For
                    End If
                Next
            Catch ex As Exception
                ' Not a process, or one that has ended.
            End Try
        Next
        Return Nalezene.ToArray()
    End Function
End Module
