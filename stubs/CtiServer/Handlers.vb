' Stand-in for the telephone exchange's CTI server, written for running the client here.
' One Case per message the client sends: a 4-character type, then fields separated by tabs
' (the tab+CR ending is already cut off). Runs under the state lock.
Option Strict Off
Imports System.Text.RegularExpressions

Public Module Handlers

    Public Function HistFields(u As User, h As HistItem) As String()
        Return {h.Typ, h.Number, u.Ext, WireTime(h.Start), CStr(h.Length), h.Name}.Concat(h.Extra).Concat({CStr(h.Index)}).ToArray()
    End Function

    Private Function ContactFields(u As User, c As Contact) As String()
        Return {c.Typ, If(c.Typ = "0", "", u.Ext), c.Name, c.Group, c.Number, c.Mobile, c.Home, c.Other, CStr(c.Index)}
    End Function

    Private Function RecordFields(r As Customer) As String()
        Dim other = String.Join(", ", {r.Phone2, r.Phone3}.Where(Function(x) x <> ""))
        Return {CStr(r.Id), r.Phone1, r.Name, other, r.Street & vbCrLf & r.Psc & " " & r.Town, r.Company & If(r.Note = "", "", " - " & r.Note), r.Info}
    End Function

    ''' <summary>Type 0 is the central book, any other type lives in the user's own book.</summary>
    Private Function Book(u As User, typ As String) As List(Of Contact)
        Return If(typ = "0", Central, u.Own)
    End Function

    Private Function MayEdit(u As User, typ As String) As Boolean
        Return u.Rights.Chars(If(typ = "0", 0, 1)) <> "0"c
    End Function

    ''' <summary>POR1 sends (kind k, receive j) for the fourteen boxes of the forwarding dialog.</summary>
    Private ReadOnly FwdKinds() As String = {"11/2", "11/3", "11/8", "11/9", "11/5", "11/6", "11/11", "11/12",
                                            "10/2", "10/3", "10/7", "10/4", "10/13", "12/1"}

    Public Sub Handle(s As Session, msg As String)
        If msg.Length < 4 Then Console.WriteLine("<- " & s.Who() & " short message ignored: " & msg) : Return
        Dim typ = msg.Substring(0, 4)
        Dim f = msg.Substring(4).Split(ControlChars.Tab).Concat(Enumerable.Repeat("", 12)).ToArray()
        If typ <> "TESS" Then Console.WriteLine("<- " & s.Who() & " " & typ & " " & msg.Substring(4).Replace(vbTab, "|"))
        If typ = "LOGS" Then
            Dim u = ByLogin(f(0))
            If f(1) = "#$" & f(0) & "#$" Then
                u = ByLogin(f(0).Substring(f(0).LastIndexOf("\"c) + 1))
            ElseIf u IsNot Nothing AndAlso u.Pwd <> f(1) Then
                u = Nothing
            End If
            If u Is Nothing Then s.Send("LOGC", "1") : Return
            s.U = u
            s.Send("LOGC", {"0", PbxType, u.Ext, Version}.Concat(u.Rights.Select(Function(ch) CStr(ch))).Concat(
                   {u.Order, u.Groups, u.Prefix, u.IntLen, u.Overview}).ToArray())
            Return
        End If
        If typ = "TESS" Then s.Send("TESC", "0") : Return
        Dim me_ = s.U
        If me_ Is Nothing Then Console.WriteLine("   not logged in, ignored") : Return

        Select Case typ
            Case "STOS"
                s.Send("STOC", "0")
                s.U = Nothing
            Case "PWDS"
                Dim u = ByLogin(f(0))
                If u IsNot Nothing AndAlso u.Pwd = f(1) AndAlso f(2) <> "" Then u.Pwd = f(2) : s.Send("PWDC", "0") Else s.Send("PWDC", "1")
            Case "STAS"
                s.Send("STAC", CStr(me_.State), CStr(me_.State))
            Case "ISIS"
                SendIs(me_)
            Case "STBS"
                me_.Presence = CInt(Val(f(0)))
                BroadcastPos(me_)

            Case "SEZ1" ' 0: own book, 1: central book; a book of one line goes as SEL2 alone
                Dim list = If(f(0) = "1", Central, me_.Own)
                For i = 0 To list.Count - 1
                    s.Send(If(i = list.Count - 1, "SEL2", If(i = 0, "SEF2", "SEN2")), ContactFields(me_, list(i)))
                Next
            Case "SEE1" ' server index, client index, type, group, name, number, mobile, home, other
                If Not MayEdit(me_, f(2)) Then Console.WriteLine("   no right for this book") : Return
                Dim c = Book(me_, f(2)).FirstOrDefault(Function(x) CStr(x.Index) = f(0).Trim AndAlso x.Typ = f(2))
                Dim isNew = c Is Nothing
                If isNew Then
                    c = New Contact With {.Index = NextIndex(), .Typ = f(2)}
                    Book(me_, f(2)).Add(c)
                End If
                c.Group = f(3) : c.Name = f(4) : c.Number = f(5) : c.Mobile = f(6) : c.Home = f(7) : c.Other = f(8)
                s.Send(If(isNew, "SEW2", "SEE2"), f(1), CStr(c.Index))
            Case "SED1" ' server index, client index, type
                Dim b = Book(me_, f(2))
                Dim c = b.FirstOrDefault(Function(x) CStr(x.Index) = f(0).Trim)
                If c IsNot Nothing AndAlso MayEdit(me_, f(2)) Then b.Remove(c) : s.Send("SED2", "0", f(0), f(1)) Else s.Send("SED2", "1", f(0), f(1))

            Case "SALS" ' SAMC first, SALC the rest, SARC at the end (SADC is kept for new lines)
                For i = 0 To me_.History.Count - 1
                    s.Send(If(i = 0, "SAMC", "SALC"), HistFields(me_, me_.History(i)))
                Next
                s.Send("SARC", "0")
            Case "HID1"
                me_.History.RemoveAll(Function(h) CStr(h.Index) = f(0).Trim)

            Case "POS1"
                For Each u In Users : s.Send("POS2", u.Ext, Status(u)) : Next
            Case "POB1" : s.Send("POB2", me_.Dnd)
            Case "POC1" : s.Send("POC2", me_.Voicemail)
            Case "POH1" : s.Send("POH2", me_.Mute)
            Case "POO1" : me_.Dnd = If(f(0) = "1", "1", "0") : s.Send("POB2", me_.Dnd)
            Case "POG1" : me_.Voicemail = If(f(0) = "1", "1", "0") : s.Send("POC2", me_.Voicemail)
            Case "POM1" : me_.Mute = If(f(0) = "1", "1", "0") : s.Send("POH2", me_.Mute)
            Case "POV1", "POR1" ' POR1: flag (1 set, 0 clear), kind, receive, value
                If typ = "POR1" Then
                    Dim k = Array.IndexOf(FwdKinds, f(1) & "/" & f(2))
                    If k >= 0 Then me_.Fwd(k) = If(f(0) = "1", f(3), "") Else Console.WriteLine("   unknown forwarding kind")
                End If
                s.Send("POV2", String.Concat(me_.Fwd.Select(Function(v) v & Chr(11))))
            Case "ZKRS" : s.Send("ZKRC", me_.Keys)
            Case "ZKSS" : me_.Keys = f.Concat(Enumerable.Repeat("", 36)).Take(36).ToArray()
            Case "ZOBS" : me_.Order = f(0)

            Case "POA1" ' extensions that can take a message, each ended by Chr(11)
                s.Send("POA2", String.Concat(Users.Select(Function(u) u.Ext & Chr(11))))
            Case "POZ1" ' extension, text, beep, round
                If Sessions.Any(Function(x) x.U IsNot Nothing AndAlso x.U.Ext = f(0)) Then
                    ToExt(f(0), "DISC", "Zpráva od " & me_.FullName & " (" & me_.Ext & "): " & f(1), "")
                Else
                    Console.WriteLine("   extension " & f(0) & " is not logged in")
                End If

            Case "DIAS"
                If me_.State = 3 OrElse (me_.State = 8 AndAlso me_.Act Is Nothing) Then Dial(me_, f(0))
            Case "ANSS" : Answer(me_)
            Case "CLRS" : Clear(me_)
            Case "CON1" : Consult(me_, f(0))
            Case "RECS" : Retrieve(me_)
            Case "ALTS" : Alternate(me_)
            Case "TRA1" : Transfer(me_)
            Case "KON1" : Conference(me_)
            Case "CAB1" : Callback(me_)
            Case "PRES" : Deflect(me_, f(0))

            Case "SAJ1"
                Dim g = Groups.FirstOrDefault(Function(x) x(0) = f(0))
                If g IsNot Nothing Then s.Send("SAJ2", g(0) & ";" & g(1) & ";" & g(2))
            Case "POK1" ' agent state: 2 logged in, 1 logged out
                s.Send("POK2", f(0), If(Sessions.Any(Function(x) x.U IsNot Nothing AndAlso x.U.Ext = f(0)), "2", "1"))
            Case "NAIS"
                For Each r In Unanswered : s.Send("NAIC", r) : Next
                s.Send("NAIE", "0")

            Case "CALS", "CDIS"
                Dim r = Customers.FirstOrDefault(Function(x) CStr(x.Id) = f(0).Trim)
                Dim answer = If(typ = "CALS", "CALC", "CDIC")
                If r Is Nothing Then s.Send(answer, "0") Else s.Send(answer, RecordFields(r))
            Case "CHLS"
                Dim hits = Customers.Where(Function(r) Matches(r, f(0))).Select(Function(r) r.Id & "|").ToList()
                s.Send("CHLC", CStr(hits.Count), String.Concat(hits))

            Case Else
                Console.WriteLine("   unknown message type " & typ & ", ignored")
        End Select
    End Sub

    ''' <summary>
    ''' The search expression: Column LIKE "*text*" terms (a typed quote doubled), the three phone
    ''' columns grouped with OR, the terms joined all by AND or all by OR.
    ''' </summary>
    Private Function Matches(r As Customer, expr As String) As Boolean
        Dim terms = Regex.Matches(expr, "(\w+) LIKE ""\*((?:[^""]|"""")*)\*""").Cast(Of Match)().
            Select(Function(m) New String() {m.Groups(1).Value, m.Groups(2).Value.Replace("""""", """")}).ToList()
        If terms.Count = 0 Then Return False
        Dim bare = Regex.Replace(Regex.Replace(expr, """(?:[^""]|"""")*""", """"""), "\(Tcislo1[^()]*\)", "")
        Dim anyOf = bare.Contains(" OR ")
        Dim conds As New List(Of Boolean)
        Dim phone = terms.FirstOrDefault(Function(t) t(0) = "Tcislo1")
        If phone IsNot Nothing Then conds.Add({r.Phone1, r.Phone2, r.Phone3}.Any(Function(v) Has(v, phone(1))))
        For Each t In terms.Where(Function(x) Not x(0).StartsWith("Tcislo"))
            Dim v = Select_(r, t(0))
            conds.Add(Has(v, t(1)))
        Next
        Return If(anyOf, conds.Any(Function(x) x), conds.All(Function(x) x))
    End Function

    Private Function Has(v As String, t As String) As Boolean
        Return If(v, "").IndexOf(t, StringComparison.CurrentCultureIgnoreCase) >= 0
    End Function

    Private Function Select_(r As Customer, col As String) As String
        Select Case col
            Case "Jmeno" : Return r.Name
            Case "Firma" : Return r.Company
            Case "Ulice" : Return r.Street
            Case "Mesto" : Return r.Town
            Case "PSC" : Return r.Psc
        End Select
        Return ""
    End Function
End Module
