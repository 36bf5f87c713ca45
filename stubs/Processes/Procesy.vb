' Stand-in for Process.GetProcessesByName where the program runs under Mono: there every other Mono
' process is named "mono-sgen", so another running copy is never found by the program's name. On
' Linux a copy is a process of the same runtime as this one whose program, its first argument that
' is no option of the runtime's, is the program's file; a wrapper that only names it is none.
Friend Module Procesy
    Friend Function GetProcessesByName(ByVal Jmeno As String) As Process()
        If Environment.OSVersion.Platform <> PlatformID.Unix Then Return Process.GetProcessesByName(Jmeno)
        Dim Runtime As String = Process.GetCurrentProcess.MainModule.FileName
        Dim Nalezene As New List(Of Process)
        For Each Adresar As String In IO.Directory.GetDirectories("/proc")
            Try
                Dim Program As String = IO.File.ReadAllText(Adresar & "/cmdline").Split(ChrW(0)).Skip(1).FirstOrDefault(Function(a) Not a.StartsWith("-"))
                If Program IsNot Nothing AndAlso Program.EndsWith(".exe") AndAlso IO.Path.GetFileNameWithoutExtension(Program) = Jmeno Then
                    Dim Proces As Process = Process.GetProcessById(CInt(IO.Path.GetFileName(Adresar)))
                    If Proces.MainModule.FileName = Runtime Then Nalezene.Add(Proces)
                End If
            Catch ex As Exception
                ' Not a process, or one that has ended.
            End Try
        Next
        Return Nalezene.ToArray()
    End Function
End Module
