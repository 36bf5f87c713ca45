Imports System.Threading

''' <summary>
''' The program runs from its own start (its Main, with its message loop) on a thread of the
''' test run; each test hands its steps to that thread and waits for them.
''' </summary>
Friend Module Ui
    Private Vlakno As Thread

    ''' <summary>Starts the program, once; returns when its hidden main form is up.</summary>
    Friend Sub Start()
        If Vlakno IsNot Nothing Then Exit Sub
        Vlakno = New Thread(Sub() AppDomain.CurrentDomain.ExecuteAssemblyByName("DalsaRio")) With {.IsBackground = True}
        Vlakno.SetApartmentState(ApartmentState.STA)
        Vlakno.Start()
        Dim Konec As Date = Now.AddSeconds(30)
        Do Until Application.OpenForms.Count > 0 AndAlso Application.OpenForms(0).IsHandleCreated
            If Now > Konec Then Throw New TimeoutException("The program did not start.")
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Runs a step on the program's thread; its exception fails the test.</summary>
    Friend Sub Run(ByVal Krok As Action)
        Dim Chyba As Exception = Nothing
        ' A step runs in the culture of the test thread that hands it over; the program's thread
        ' runs in the language the program set from its settings.
        Dim Jazyk As New Globalization.CultureInfo(RegGet("Language", "cs-CZ", "Konstanty"))
        Thread.CurrentThread.CurrentCulture = Jazyk
        Thread.CurrentThread.CurrentUICulture = Jazyk
        Application.OpenForms(0).Invoke(Sub()
                                            Try
                                                Krok()
                                            Catch ex As Exception
                                                Chyba = ex
                                            End Try
                                        End Sub)
        If Chyba IsNot Nothing Then Throw New Exception(Chyba.Message, Chyba)
    End Sub

    Friend Function [Get](Of T)(ByVal Hodnota As Func(Of T)) As T
        Dim Vysledek As T
        Run(Sub() Vysledek = Hodnota())
        Return Vysledek
    End Function

    ''' <summary>Lets the program run until the condition, read on its thread, holds.</summary>
    Friend Sub WaitFor(ByVal Podminka As Func(Of Boolean), Optional ByVal Sekund As Integer = 15, Optional ByVal Co As String = "")
        Dim Konec As Date = Now.AddSeconds(Sekund)
        Do Until [Get](Podminka)
            If Now > Konec Then Throw New TimeoutException("Waited in vain for " & Co)
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Runs the step, and handles each modal window it opens (a message box or a dialog) the
    ''' way a user would: Obsluha fills it and closes it, or it is closed unanswered. Returns the
    ''' captions and texts of those windows.
    ''' </summary>
    Friend Function Modal(ByVal Krok As Action, Optional ByVal Obsluha As Action(Of Form) = Nothing) As String
        Dim Texty As String = ""
        Run(Sub()
                Dim Hlidac As New Windows.Forms.Timer With {.Interval = 100}
                AddHandler Hlidac.Tick, Sub()
                                            For Each f As Form In Application.OpenForms
                                                If f.Modal AndAlso f.Visible Then
                                                    Texty &= f.Text & "|" & TextOf(f) & vbLf
                                                    If Obsluha Is Nothing Then f.Close() Else Obsluha(f)
                                                    Exit For
                                                End If
                                            Next
                                        End Sub
                Hlidac.Start()
                Try
                    Krok()
                Finally
                    Hlidac.Dispose()
                End Try
            End Sub)
        Return Texty
    End Function

    ''' <summary>The text a window shows: its controls' texts, or a message box's message.</summary>
    Private Function TextOf(ByVal c As Control) As String
        Dim Zprava As Reflection.FieldInfo = c.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim Text As String = If(Zprava IsNot Nothing, CStr(Zprava.GetValue(c)), "")
        For Each d As Control In c.Controls
            Text &= " " & d.Text & TextOf(d)
        Next
        Return Text
    End Function
End Module
