' Stand-in for the telephone exchange's CTI server, written for running the client here.
' A plain call model: line states 1 ringing, 11 ringback, 2 talk, 3 idle, 5 busy, 8 hold,
' 0 conference. A number that is no extension rings back for two seconds, then talks.
' All of it runs under the state lock.
Option Strict Off
Imports System.Threading

Public Module Calls

    ''' <summary>Status shown in the books: presence × 10, plus 1 while the line is in use.</summary>
    Public Function Status(u As User) As String
        Return CStr(u.Presence * 10 + If(u.State = 3, 0, 1))
    End Function

    Public Sub BroadcastPos(u As User)
        ToExt("*", "POS2", u.Ext, Status(u))
    End Sub

    ''' <summary>ISIC: 0 conference parties, 1 alternating party, 2 held party, 3 conference flag.</summary>
    Public Sub SendIs(u As User)
        Dim held = If(u.Held Is Nothing, "", u.Held.Party)
        ToExt(u.Ext, "ISIC", String.Join(",", u.Conf), If(u.State = 2, held, ""), held, If(u.Conf.Count > 0, "1", "0"))
    End Sub

    ''' <summary>STAC 0 new state, 1 the same (the client clears its call info when field 1 differs from its state).</summary>
    Public Sub SetState(u As User, st As Integer)
        Dim wasUsed = u.State <> 3
        u.State = st
        ToExt(u.Ext, "STAC", CStr(st), CStr(st))
        SendIs(u)
        If wasUsed <> (st <> 3) Then BroadcastPos(u)
        If st = 3 Then RunCallbacks(u)
    End Sub

    Public Sub AddHistory(u As User, lg As Leg)
        If lg Is Nothing OrElse lg.Party = "" Then Return
        Dim ok = lg.Answered <> Date.MinValue
        Dim h As New HistItem With {.Index = NextIndex(), .Number = lg.Party, .Start = lg.Start, .Name = NameFor(u, lg.Party),
            .Length = If(ok, CInt((Now - lg.Answered).TotalSeconds), 0),
            .Typ = If(lg.Incoming, If(ok, "1", "3"), If(ok, "2", If(lg.Busy, "5", "4")))}
        Dim r = RecordOf(lg.Party)
        If r IsNot Nothing Then h.Extra = {r.Company, r.Street, r.Town, r.Psc, "", ""}
        u.History.Add(h)
        ToExt(u.Ext, "SADC", Handlers.HistFields(u, h))
    End Sub

    Public Sub Dial(u As User, n As String)
        u.Act = New Leg(n, False)
        Connect(u.Ext, n)
    End Sub

    ''' <summary>Rings n for the party caller (an extension whose Act already points at n, or an outside number).</summary>
    Public Sub Connect(caller As String, n As String)
        Dim c = ByExt(caller), t = ByExt(n)
        If t IsNot Nothing Then
            If t Is c OrElse t.State <> 3 OrElse t.Dnd = "1" Then
                If c IsNot Nothing AndAlso c.Act IsNot Nothing Then c.Act.Busy = True : SetState(c, 5)
                Return
            End If
            t.Act = New Leg(caller, True)
            SetState(t, 1)
            Dim r = RecordOf(caller)
            ToExt(n, "DISC", PartyText(t, caller), If(r Is Nothing, "", CStr(r.Id)))
            If c IsNot Nothing Then SetState(c, 11)
        ElseIf c IsNot Nothing Then
            SetState(c, 11)
            OutsideAnswer(c, n)
        End If
    End Sub

    Private Sub OutsideAnswer(u As User, n As String)
        Dim th As New Thread(Sub()
                                 Thread.Sleep(2000)
                                 SyncLock Lk
                                     If u.State = 11 AndAlso u.Act IsNot Nothing AndAlso u.Act.Party = n Then
                                         u.Act.Answered = Now
                                         SetState(u, 2)
                                     End If
                                 End SyncLock
                             End Sub) With {.IsBackground = True}
        th.Start()
    End Sub

    Public Sub Answer(u As User)
        If u.State <> 1 OrElse u.Act Is Nothing Then Return
        u.Act.Answered = Now
        SetState(u, 2)
        Dim c = ByExt(u.Act.Party)
        If c IsNot Nothing AndAlso c.Act IsNot Nothing AndAlso c.Act.Party = u.Ext Then
            c.Act.Answered = Now
            SetState(c, 2)
        End If
    End Sub

    ''' <summary>Ends u's active leg, and the other side's part of it.</summary>
    Private Sub DropLeg(u As User)
        Dim lg = u.Act
        u.Act = Nothing
        If lg Is Nothing Then Return
        AddHistory(u, lg)
        Dim o = ByExt(lg.Party)
        If o Is Nothing OrElse o Is u OrElse lg.Busy Then Return
        If o.Act IsNot Nothing AndAlso o.Act.Party = u.Ext AndAlso o.Conf.Count = 0 Then
            AddHistory(o, o.Act)
            o.Act = Nothing
            SetState(o, If(o.Held Is Nothing, 3, 8))
        ElseIf o.Held IsNot Nothing AndAlso o.Held.Party = u.Ext Then
            AddHistory(o, o.Held)
            o.Held = Nothing
            SetState(o, o.State)
        End If
    End Sub

    ''' <summary>CLRS: ends the active call; a held call comes back, a call only on hold is ended.</summary>
    Public Sub Clear(u As User)
        If u.Conf.Count > 0 Then
            LeaveConference(u)
        ElseIf u.Act IsNot Nothing Then
            DropLeg(u)
            If u.Held IsNot Nothing Then
                u.Act = u.Held : u.Held = Nothing
                SetState(u, 2)
            Else
                SetState(u, 3)
            End If
        ElseIf u.Held IsNot Nothing Then
            u.Act = u.Held : u.Held = Nothing
            DropLeg(u)
            SetState(u, 3)
        Else
            SetState(u, 3)
        End If
    End Sub

    ''' <summary>CON1: holds the call (8) and dials the new number, if any.</summary>
    Public Sub Consult(u As User, n As String)
        If u.State <> 2 OrElse u.Act Is Nothing OrElse u.Held IsNot Nothing OrElse u.Conf.Count > 0 Then Return
        u.Held = u.Act : u.Act = Nothing
        SetState(u, 8)
        If n <> "" Then Dial(u, n)
    End Sub

    ''' <summary>RECS: back to the held call, ending the other one.</summary>
    Public Sub Retrieve(u As User)
        If u.Held Is Nothing Then Return
        If u.Act IsNot Nothing Then DropLeg(u)
        u.Act = u.Held : u.Held = Nothing
        SetState(u, 2)
    End Sub

    ''' <summary>ALTS: swaps the held and the talking party.</summary>
    Public Sub Alternate(u As User)
        If u.Held Is Nothing OrElse u.Act Is Nothing OrElse u.Act.Answered = Date.MinValue Then Return
        Dim t = u.Act : u.Act = u.Held : u.Held = t
        SetState(u, 2)
    End Sub

    ''' <summary>TRA1: joins the held and the other party and frees u.</summary>
    Public Sub Transfer(u As User)
        If u.Held Is Nothing OrElse u.Act Is Nothing OrElse u.Act.Busy Then Return
        Dim x = u.Held.Party, y = u.Act.Party, talking = u.Act.Answered <> Date.MinValue
        AddHistory(u, u.Held) : AddHistory(u, u.Act)
        u.Held = Nothing : u.Act = Nothing
        Dim xl = ByExt(x), yl = ByExt(y)
        If yl IsNot Nothing AndAlso yl.Act IsNot Nothing AndAlso yl.Act.Party = u.Ext Then
            yl.Act.Party = x
            Dim r = RecordOf(x)
            ToExt(y, "DISC", PartyText(yl, x), If(r Is Nothing, "", CStr(r.Id)))
        End If
        If xl IsNot Nothing AndAlso xl.Act IsNot Nothing AndAlso xl.Act.Party = u.Ext Then
            xl.Act.Party = y
            ToExt(x, "DISC", PartyText(xl, y), "")
            If Not talking Then
                SetState(xl, 11)
                If yl Is Nothing Then OutsideAnswer(xl, y)
            End If
        End If
        SetState(u, 3)
    End Sub

    ''' <summary>KON1: the held party, the talking party and u in one conference (state 0).</summary>
    Public Sub Conference(u As User)
        If u.Held Is Nothing OrElse u.Act Is Nothing OrElse u.Act.Answered = Date.MinValue Then Return
        Dim members = {u.Ext, u.Held.Party, u.Act.Party}
        u.Held = Nothing
        Dim lines As New List(Of User)
        For Each m In members
            Dim ml = ByExt(m)
            If ml Is Nothing OrElse (ml IsNot u AndAlso (ml.Act Is Nothing OrElse ml.Act.Party <> u.Ext)) Then Continue For
            ml.Conf = members.Where(Function(x) x <> m).ToList()
            lines.Add(ml)
        Next
        For Each ml In lines : SetState(ml, 0) : Next
    End Sub

    Private Sub LeaveConference(u As User)
        For Each p In u.Conf
            Dim ml = ByExt(p)
            If ml Is Nothing OrElse Not ml.Conf.Contains(u.Ext) Then Continue For
            ml.Conf.Remove(u.Ext)
            If ml.Conf.Count = 1 Then
                If ml.Act Is Nothing Then ml.Act = New Leg("", False) With {.Answered = Now}
                ml.Act.Party = ml.Conf(0)
                ml.Conf.Clear()
                SetState(ml, 2)
            Else
                SetState(ml, If(ml.Conf.Count = 0, 3, 0))
            End If
        Next
        AddHistory(u, u.Act)
        u.Act = Nothing
        u.Conf.Clear()
        SetState(u, 3)
    End Sub

    ''' <summary>PRES: passes a ringing call on to another number.</summary>
    Public Sub Deflect(u As User, n As String)
        If u.State <> 1 OrElse u.Act Is Nothing OrElse n = "" Then Return
        Dim c = u.Act.Party
        u.Act = Nothing
        SetState(u, 3)
        Dim cl = ByExt(c)
        If cl IsNot Nothing AndAlso cl.Act IsNot Nothing AndAlso cl.Act.Party = u.Ext Then cl.Act.Party = n
        Connect(c, n)
    End Sub

    ''' <summary>CAB1: ends the try and calls again once the other extension has finished its next call.</summary>
    Public Sub Callback(u As User)
        If u.Act Is Nothing Then Return
        Dim t = u.Act.Party
        Clear(u)
        If ByExt(t) IsNot Nothing Then
            u.CallbackTo = t
            ToExt(u.Ext, "DISC", "Zpětné volání: " & PartyText(u, t), "")
        End If
    End Sub

    Private Sub RunCallbacks(t As User)
        For Each u In Users.Where(Function(x) x.CallbackTo = t.Ext AndAlso x.State = 3).ToList()
            u.CallbackTo = ""
            Dial(u, t.Ext)
        Next
    End Sub
End Module
