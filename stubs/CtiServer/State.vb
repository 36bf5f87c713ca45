' Stand-in for the telephone exchange's CTI server, written for running the client here.
' This file holds the exchange's state (users, phone books, history, groups, records) and
' loads it from the data file at start. Nothing is written back to disk.
Option Strict Off
Imports System.IO
Imports System.Text

''' <summary>One side of a call as seen from an extension.</summary>
Public Class Leg
    Public Party As String
    Public Incoming As Boolean
    Public Busy As Boolean
    Public Start As Date = Now
    Public Answered As Date = Date.MinValue
    Public Sub New(p As String, inc As Boolean)
        Party = p : Incoming = inc
    End Sub
End Class

Public Class Contact
    Public Index As Integer
    Public Typ As String
    Public Name, Group, Number, Mobile, Home, Other As String
End Class

Public Class HistItem
    Public Index As Integer
    Public Typ, Number, Name As String
    Public Start As Date
    Public Length As Integer
    ' organisation, address, town, post code, e-mail, note
    Public Extra() As String = {"", "", "", "", "", ""}
End Class

Public Class User
    Public Login, Pwd, Ext, FullName, Rights, Groups, Prefix, IntLen, Overview As String
    Public Order As String = "34521"
    Public Presence As Integer
    Public Dnd As String = "0", Voicemail As String = "0", Mute As String = "0"
    Public Fwd() As String = Enumerable.Repeat("", 14).ToArray()
    Public Keys() As String = Enumerable.Range(0, 36).Select(Function(i) If(i Mod 3 = 0, "", "0")).ToArray()
    Public Own As New List(Of Contact)
    Public History As New List(Of HistItem)
    ' line of the extension
    Public State As Integer = 3
    Public Act, Held As Leg
    Public Conf As New List(Of String)
    Public CallbackTo As String = ""
End Class

Public Class Customer
    Public Id As Integer
    Public Name, Phone1, Phone2, Phone3, Company, Street, Town, Psc, Note, Info As String
End Class

Public Module State
    Public ReadOnly Lk As New Object
    Public PbxType As String = "1000"
    Public Version As String = "1.0.00"
    Public Users As New List(Of User)
    Public Central As New List(Of Contact)
    Public Groups As New List(Of String()) ' number, name, extensions (;)
    Public Unanswered As New List(Of String()) ' the eight NAIC fields
    Public Customers As New List(Of Customer)
    Private LastIndex As Integer = 1000

    Public Function NextIndex() As Integer
        LastIndex += 1
        Return LastIndex
    End Function

    Public Function ByExt(n As String) As User
        Return Users.FirstOrDefault(Function(u) u.Ext = n)
    End Function

    Public Function ByLogin(n As String) As User
        Return Users.FirstOrDefault(Function(u) String.Equals(u.Login, n, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>"yyyy-MM-dd HH:mm:ss" from the data file; the wire wants the parts joined by X.</summary>
    Public Function ParseTime(s As String) As Date
        Dim d As Date
        If Date.TryParseExact(s.Trim, "yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
        Return Now
    End Function

    Public Function WireTime(d As Date) As String
        Return d.ToString("yyyy'X'MM'X'dd'X'HH'X'mm'X'ss", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>"key=value;key=value" becomes key=value items each ended by Chr(11).</summary>
    Private Function Items(s As String) As String
        Return String.Concat(s.Split(";"c).Where(Function(x) x.Trim <> "").Select(Function(x) x.Trim & Chr(11)))
    End Function

    Public Sub Load(path As String)
        For Each raw In File.ReadAllLines(path, Encoding.UTF8)
            Dim line = raw.Trim
            If line = "" OrElse line.StartsWith("#") Then Continue For
            Dim p = line.Split("|"c).Concat(Enumerable.Repeat("", 16)).ToArray()
            Select Case p(0).ToLowerInvariant
                Case "pbx"
                    PbxType = p(1)
                Case "user"
                    Users.Add(New User With {.Login = p(1), .Pwd = p(2), .Ext = p(3), .FullName = p(4),
                        .Rights = (p(5) & "0000000000").Substring(0, 10), .Groups = p(6), .Prefix = p(7),
                        .IntLen = p(8), .Overview = p(9), .Order = If(p(10) = "", "34521", p(10)), .Presence = CInt(Val(p(11)))})
                Case "contact"
                    Dim c As New Contact With {.Index = NextIndex(), .Typ = If(p(1) = "*", "0", "1"), .Name = p(2),
                        .Group = p(3), .Number = p(4), .Mobile = p(5), .Home = p(6), .Other = Items(p(7))}
                    If p(1) = "*" Then Central.Add(c) Else ByLogin(p(1)).Own.Add(c)
                Case "history"
                    Dim h As New HistItem With {.Index = NextIndex(), .Typ = p(2), .Number = p(3), .Start = ParseTime(p(4)),
                        .Length = CInt(Val(p(5))), .Name = p(6), .Extra = {p(7), p(8), p(9), p(10), p(11), p(12)}}
                    ByLogin(p(1)).History.Add(h)
                Case "keys"
                    Dim u = ByLogin(p(1)), i = 0
                    For Each k In p(2).Split(";"c).Take(12)
                        Dim kf = (k & ",,").Split(","c)
                        u.Keys(i * 3) = kf(0) : u.Keys(i * 3 + 1) = CStr(Val(kf(1))) : u.Keys(i * 3 + 2) = CStr(Val(kf(2)))
                        i += 1
                    Next
                Case "forward"
                    Dim u = ByLogin(p(1)), v = p(2).Split(";"c)
                    For i = 0 To Math.Min(13, v.Length - 1) : u.Fwd(i) = v(i) : Next
                Case "group"
                    Groups.Add({p(1), p(2), p(3)})
                Case "unanswered"
                    Unanswered.Add({p(1), WireTime(ParseTime(p(2))), p(3), p(4), p(5), p(6), p(7), WireTime(ParseTime(p(8)))})
                Case "customer"
                    Customers.Add(New Customer With {.Id = CInt(Val(p(1))), .Name = p(2), .Phone1 = p(3), .Phone2 = p(4),
                        .Phone3 = p(5), .Company = p(6), .Street = p(7), .Town = p(8), .Psc = p(9), .Note = p(10), .Info = p(11)})
                Case Else
                    Console.WriteLine("data: unknown line " & line)
            End Select
        Next
    End Sub

    ''' <summary>Name for a number: a user's name for an extension, else a contact or a customer record.</summary>
    Public Function NameFor(u As User, n As String) As String
        Dim x = ByExt(n)
        If x IsNot Nothing Then Return x.FullName
        Dim c = u.Own.Concat(Central).FirstOrDefault(Function(k) k.Number = n OrElse k.Mobile = n OrElse k.Home = n)
        If c IsNot Nothing Then Return c.Name
        Dim r = RecordOf(n)
        If r IsNot Nothing Then Return r.Name
        Return ""
    End Function

    Public Function RecordOf(n As String) As Customer
        If n = "" Then Return Nothing
        Return Customers.FirstOrDefault(Function(r) r.Phone1 = n OrElse r.Phone2 = n OrElse r.Phone3 = n)
    End Function

    Public Function PartyText(u As User, n As String) As String
        Dim nm = NameFor(u, n)
        Return If(nm = "", n, nm & " (" & n & ")")
    End Function
End Module
