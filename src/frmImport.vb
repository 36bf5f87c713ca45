' Imports contacts from delimited text files into the shared contact table of frmClientDORMETOR,
' and exports either contacts or call history from it back to delimited text. There are two import
' paths. One reads a header line and maps the first five columns to fixed fields. The other treats
' every line as a record and picks fields by fixed column positions. Both skip a contact that is
' already present and give each new row the next Index after the current maximum. Extra columns
' are packed into Other as key=value entries, each ended by a vertical tab. On export,
' DoplnZahlavi first gathers every distinct key into extra header columns, then DoplnVetu lays
' each row's values out under them.
Option Explicit On

Imports VB = Microsoft.VisualBasic

''' <summary>
''' Dialog that imports contacts from CSV into frmClientDORMETOR.dt_Contacts and exports contacts or
''' call history to CSV. OptOdd1/OptOdd2 choose "," or ";" as the separator, ChkUvoz turns quote
''' characters on, and OptSez1/OptSez2/OptSez3 choose the personal list, the central list or the
''' history.
''' </summary>
Public Class frmImport

#Region "Import / Export dat "

    ''' <summary>
    ''' Reads a delimited file whose first line names the columns. Columns 0 to 4 of each later line
    ''' become group, name, office, mobile and home phone. A line is skipped as existing when a
    ''' contact with the same name, group and list type is already in the table. Each failing line
    ''' is reported and counted, then reading goes on, and the totals are shown at the end.
    ''' </summary>
    Private Sub Import_Outlook(ByVal Soubor As String)
        '
        ' VSTUP:        Soubor     .... Jméno importního souboru

        Dim Zahlavi(0) As String
        Zahlavi(0) = ""
        Dim Data(0) As String
        Dim StringRow As String  'Záznam
        Dim Oddelovac As String
        Dim Uvozovky As String
        Dim i As Integer
        Dim Header As Boolean = True
        Dim CelkemImp As Integer = 0
        Dim CelkemExp As Integer = 0
        Dim CelkemErr As Integer = 0
        Dim CelkemVy As Integer = 0
        Dim a As Integer
        Dim myDR() As DataRow
        Dim Typ As String

        StringRow = ""
        ' With the check box off the quote string is empty, so SplitString keeps quote characters
        ' as text and a separator inside quotes splits the field; ZbavseUvozovek then strips one
        ' outer quote pair from each value.
        Uvozovky = IIf(ChkUvoz.Checked, ControlChars.Quote, "").ToString
        Oddelovac = IIf(OptOdd1.Checked, ",", ";").ToString
        ' Typ "1" marks the personal list and "0" the central one; it is stored on new rows and is
        ' part of the duplicate test.
        Typ = IIf(OptSez1.Checked, "1", "0").ToString

        ' Progress is counted in characters per line against the file length in bytes; line breaks
        ' are not counted.
        ProgressBar1.Maximum = FileLen(Soubor)
        ProgressBar1.Value = 0
        ' Open the CSV file for reading
        Dim reader As System.IO.StreamReader = _
            My.Computer.FileSystem.OpenTextFileReader(Soubor, System.Text.Encoding.Default)
        ' Process all lines in the CSV file
        While Not reader.EndOfStream
            Try
                ' Only the first line read is the header; its fields lose their outer quotes so
                ' they can serve as keys in Other.
                If Header Then
                    'Beru řádek nadpisů
                    StringRow = reader.ReadLine()
                    ProgressBar1.Value += Len(StringRow)
                    'Rozdělení hlavičky do pole
                    SplitString(StringRow, Zahlavi, Oddelovac, Uvozovky)
                    Header = False
                    For a = 0 To Zahlavi.Count - 1
                        Zahlavi(a) = ZbavseUvozovek(Zahlavi(a).ToString)
                    Next

                Else
                    'Další řádky už jsou data
                    CelkemImp += 1
                    ' CelkemImp is raised before the read, so an empty line counts as read but
                    ' lands in none of the other totals.
                    StringRow = reader.ReadLine
                    ' Len of an empty line is 0, which converts to False, so empty lines are
                    ' skipped.
                    If Len(StringRow) Then
                        'Number of characters in the current string
                        ProgressBar1.Value += Len(StringRow)
                        'Rozdělení řádky do pole, kratší větu nastavím na Min délku pole
                        SplitString(StringRow, Data, Oddelovac, Uvozovky, Zahlavi.Count - 1)
                        ' The header's upper bound passed as MinDelkaPole pads short rows with
                        ' empty strings up to the header width. With a five-column header, the
                        ' line Friends,Jan gives Data = Friends, Jan, "", "", "" and is imported.
                        If Data.Count >= 5 Then
                            ' Single quotes are doubled because each value sits inside a quoted
                            ' literal of a DataTable filter expression, so O'Neil becomes
                            ' 'O''Neil'.
                            myDR = frmClientDORMETOR.dt_Contacts.Select("NamePhone = '" & Replace(ZbavseUvozovek(Data(1)), "'", "''") & "' " & _
                                                                    "AND Skupina = '" & Replace(ZbavseUvozovek(Data(0)), "'", "''") & "' " & _
                                                                    "AND Typ = '" & Typ & "'")
                            ' Any number of matches counts the line once as already existing and
                            ' adds nothing.
                            If myDR.Count Then
                                CelkemExp += 1
                            Else
                                Dim newDR As DataRow
                                ' On an empty table Compute returns DBNull, whose text is empty,
                                ' and Val of that is 0, so the first contact gets Index 1; with
                                ' existing Indexes 3 and 7 the new one is 8.
                                newDR = frmClientDORMETOR.dt_Contacts.NewRow
                                ' The new Index follows the highest one, as no other row may share it.
                                newDR("Index") = Val(frmClientDORMETOR.dt_Contacts.Compute("Max(Index)", "").ToString) + 1
                                newDR("Typ") = Typ
                                newDR("Skupina") = ZbavseUvozovek(Data(0))
                                newDR("NamePhone") = ZbavseUvozovek(Data(1))
                                newDR("TelephoneNumber") = ZbavseUvozovek(Data(2))
                                newDR("Mobile") = ZbavseUvozovek(Data(3))
                                newDR("HomePhone") = ZbavseUvozovek(Data(4))
                                Dim Other As String
                                Other = ""
                                Dim OtherSearch As String
                                OtherSearch = ""
                                ' Columns from 5 on are kept as header=value pairs, so header PSC
                                ' with value 11000 gives PSC=11000 plus a vertical tab; an empty
                                ' value or an unnamed column is dropped. Zahlavi(i) is read only
                                ' for a non-empty value, and a non-empty value past the header's
                                ' last column raises an exception that the handler below counts as
                                ' an error line.
                                For i = 5 To Data.Count - 1
                                    'Přidám do Other jenom pokud části něco obsahujou
                                    If Len(Data(i)) AndAlso Len(Zahlavi(i)) Then
                                        Other = Other & ZbavseUvozovek(Zahlavi(i).ToString) & "=" & _
                                                ZbavseUvozovek(Data(i).ToString) & vbVerticalTab
                                        OtherSearch = OtherSearch & ZbavseUvozovek(Data(i).ToString) & vbVerticalTab
                                    End If
                                Next
                                ' The vertical tab after every entry, the last included, is what
                                ' DoplnZahlavi and DoplnVetu split on when exporting.
                                newDR("Other") = Other
                                newDR("OtherSearch") = OtherSearch

                                ' Once added, the row is seen by the next duplicate test, so a
                                ' name repeated later in the same file counts as existing.
                                frmClientDORMETOR.dt_Contacts.Rows.Add(newDR)
                                ' Counted once added, so a row that fails above counts as an error only.
                                CelkemVy += 1
                            End If
                        Else
                            ' Reached only when both the header and the row have fewer than five
                            ' fields, since rows are padded to the header width.
                            CelkemErr += 1
                        End If
                    End If
                End If
            Catch ex As Exception
                ' The message shows the raw line and the exception text, and the loop continues,
                ' so one bad line does not stop the import.
                MsgBox(My.Resources.Resource1.Import_RowEx & " " & vbCr & StringRow & " " & _
                       My.Resources.Resource1.Import_RowErr & " " & vbCr & _
                       ControlChars.Quote & ex.Message & ControlChars.Quote & " " & _
                       My.Resources.Resource1.Import_RowMsg, MsgBoxStyle.Critical, My.Resources.Resource1.Import_RowMsgTitle)
                CelkemErr += 1
            End Try
        End While   ' END While Not reader.EndOfStream
        ' The totals are lines read, contacts added, contacts already present and error lines; the
        ' header line is not in the read count.
        MsgBox(My.Resources.Resource1.Import_Celkem1 & " " & CelkemImp & " " & _
        My.Resources.Resource1.Import_Celkem2 & " " & CelkemVy & " " & _
        My.Resources.Resource1.Import_Celkem3 & " " & CelkemExp & " " & _
        My.Resources.Resource1.Import_Celkem4 & " " & CelkemErr & " " & _
        My.Resources.Resource1.Import_Celkem5, _
         MsgBoxStyle.Information, My.Resources.Resource1.Import_CelkemMsgTitle)
        ProgressBar1.Value = 0
        Me.Close()
        reader.Close()
    End Sub

    'A subroutine to split a string into several parts
    Private Sub SplitString(ByVal Vstup As String, ByRef Pole() As String, ByVal OddelovacS As String, _
                            ByVal UvozovkyS As String, Optional ByVal MinDelkaPole As Integer = -1)
        'VSTUP:     Vstup           ... vstupní Řetězec
        '           OddelovacS      ... jeden znak - Oddělovač (čárka nebo středník)
        '           UvozovkyS       ... jeden znak - Uvozovka (nemusí zde být)
        '           OPTIONAL: MinDelkaPole  ... minimální horní mez pole
        'VÝSTUP:    Pole( )        ... vyplněné prvky
        Dim pocet As Integer = -1
        Dim vp As Integer
        Dim Uvnitr As Boolean = False
        Dim zanik As String = ""

        ' Pole is recreated here, so anything it held is lost. With the default -1 it starts empty
        ' and grows one slot per field, while a larger MinDelkaPole sets a floor on its upper
        ' bound that the loop at the end fills with empty strings.
        ReDim Pole(MinDelkaPole)
        For vp = 0 To VB.Len(Vstup) - 1
            ' Each quote character flips the in-quotes state and is itself dropped, so a separator
            ' between quotes stays in the field: with a comma and a quote, a,"b,c",d yields three
            ' fields a, then b,c, then d. The quote test runs first, so it wins if quote and
            ' separator are the same character.
            If VB.Len(UvozovkyS) AndAlso Vstup.Substring(vp, 1) = UvozovkyS Then
                Uvnitr = Not Uvnitr     ' otevírací a zavírací uvozovka 
            ElseIf Vstup.Substring(vp, 1) = OddelovacS And Not Uvnitr Then
                ' pokud jsem mimo uvozovky  a narazil jsem na oddělovač
                pocet += 1
                ' ReDim Preserve grows the array only past the floor; within it the slot already
                ' exists.
                If pocet > MinDelkaPole Then ReDim Preserve Pole(pocet)
                'zapsat řetězec 
                Pole(pocet) = zanik
                zanik = ""
            Else
                zanik &= Vstup.Substring(vp, 1)
            End If
        Next
        ' A final field is stored only if it has text, so a trailing separator adds no slot: a,b,
        ' yields two fields, not three, and an empty input yields none.
        If VB.Len(zanik) Then
            pocet += 1
            If pocet > MinDelkaPole Then ReDim Preserve Pole(pocet)
            'zapsat řetězec 
            Pole(pocet) = zanik
            zanik = ""
        End If
        ' Slots between the last filled field and the floor are set to empty strings; with a floor
        ' of 4 and two fields, slots 2 to 4 become empty.
        For vp = pocet + 1 To MinDelkaPole
            Pole(vp) = ""  'vynuluji pole
        Next
    End Sub

    ''' <summary>
    ''' Imports a delimited file by fixed column positions without a header line, so every line, the
    ''' first included, is treated as a contact. The name column must be filled. A contact counts as
    ''' existing when any row in either list has the same name. Labels for the extra columns come
    ''' from resources, not from the file.
    ''' </summary>
    Private Sub Import_DSW(ByVal Soubor As String)
        '
        'VSTUP:     Soubor      ... Jméno souboru Contacts.csv
        '
        Dim StringRow As String = ""
        Dim CelkemImp As Integer = 0
        Dim CelkemExp As Integer = 0
        Dim CelkemErr As Integer = 0
        Dim CelkemVy As Integer = 0
        Dim myDR() As DataRow
        Dim HomePhone, MobilePhone, Telephone As String
        Dim TelephoneName As String
        Dim FirmaName As String
        ' &H378 equals 888, the value each index is compared against below to skip a field; all
        ' five indexes are reassigned before the loop, so none keeps it here.
        Dim FirmaID As Integer = &H378
        Dim TelephoneNameID As Integer = &H378
        Dim MobilePhoneID As Integer = &H378
        Dim FirmaTelephoneNumberID As Integer = &H378
        Dim HomePhoneID As Integer = &H378
        Dim Seznam() As String
        ' Slots 0 to 51; only the positions assigned below get a label, and only labelled columns
        ' other than the five fixed ones go into Other.
        Dim Zahlavi(51) As String
        Dim i As Integer

        ProgressBar1.Maximum = FileLen(Soubor)
        ProgressBar1.Value = 0
        ' Open the CSV file for reading
        Dim reader As System.IO.StreamReader = _
            My.Computer.FileSystem.OpenTextFileReader(Soubor, System.Text.Encoding.Default)
        'Skupina
        FirmaID = 5
        Zahlavi(FirmaID) = My.Resources.Resource1.Hlavicka_Organizace

        'Name
        TelephoneNameID = 6
        Zahlavi(TelephoneNameID) = My.Resources.Resource1.Hlavicka_Nazev

        'Telefon_office
        FirmaTelephoneNumberID = 18
        Zahlavi(FirmaTelephoneNumberID) = My.Resources.Resource1.Hlavicka_TelNum

        'Telefon_mobil
        MobilePhoneID = 28
        Zahlavi(MobilePhoneID) = My.Resources.Resource1.Hlavicka_Mobil

        'Telefon_home
        HomePhoneID = 23
        Zahlavi(HomePhoneID) = My.Resources.Resource1.Hlavicka_TelHome

        'Poznámka
        Zahlavi(40) = My.Resources.Resource1.Hlavicka_Poznamka

        '   Jméno
        Zahlavi(7) = My.Resources.Resource1.Hlavicka_Jmeno

        '   Běžný Titul před jménem
        Zahlavi(9) = My.Resources.Resource1.Hlavicka_Titul

        ' PSC
        Zahlavi(39) = My.Resources.Resource1.Hlavicka_PSC

        ' Město
        Zahlavi(12) = My.Resources.Resource1.Hlavicka_Mesto

        ' Process all lines in the CSV file
        While Not reader.EndOfStream
            Try
                CelkemImp += 1

                ' Cleared for each line so a value from the previous line never carries over into
                ' an empty column.
                FirmaName = ""
                TelephoneName = ""
                Telephone = ""
                MobilePhone = ""
                HomePhone = ""

                StringRow = reader.ReadLine

                ProgressBar1.Value += Len(StringRow)

                'Array "Seznam"
                Seznam = StringRow.Split(IIf(OptOdd1.Checked, ",", ";"))

                ' Plain Split ignores quotes and the quote check box, so a separator inside a
                ' quoted value shifts the later columns. A line with fewer than 29 fields, an
                ' empty one included, throws on one of these indexes and is counted as an error by
                ' the handler.
                If FirmaID <> 888 AndAlso Len(Seznam(FirmaID)) Then FirmaName = Seznam(FirmaID)
                If FirmaTelephoneNumberID <> 888 AndAlso Len(Seznam(FirmaTelephoneNumberID)) Then Telephone = Seznam(FirmaTelephoneNumberID)
                If MobilePhoneID <> 888 AndAlso Len(Seznam(MobilePhoneID)) Then MobilePhone = Seznam(MobilePhoneID)
                If HomePhoneID <> 888 AndAlso Len(Seznam(HomePhoneID)) Then HomePhone = Seznam(HomePhoneID)
                If TelephoneNameID <> 888 AndAlso Len(Seznam(TelephoneNameID)) Then TelephoneName = Seznam(TelephoneNameID)
                ' Without a name nothing is stored and the line counts as an error.
                If Len(TelephoneName) Then
                    ' The duplicate test uses the name alone, with no group or list type, so a
                    ' name in one list keeps it from being added to the other.
                    myDR = frmClientDORMETOR.dt_Contacts.Select("NamePhone = '" & Replace(ZbavseUvozovek(TelephoneName), "'", "''") & "'")
                    If myDR.Count Then
                        CelkemExp += 1
                    Else
                        Dim newDR As DataRow
                        newDR = frmClientDORMETOR.dt_Contacts.NewRow
                        newDR("Index") = Val(frmClientDORMETOR.dt_Contacts.Compute("Max(Index)", "").ToString) + 1
                        newDR("Typ") = IIf(OptSez1.Checked, "1", "0")

                        newDR("Skupina") = ZbavseUvozovek(FirmaName)
                        newDR("NamePhone") = ZbavseUvozovek(TelephoneName)
                        newDR("TelephoneNumber") = ZbavseUvozovek(Telephone)
                        newDR("Mobile") = ZbavseUvozovek(MobilePhone)
                        newDR("HomePhone") = ZbavseUvozovek(HomePhone)

                        Dim Other As String = ""
                        Dim OtherSearch As String = ""

                        ' Every non-empty labelled column except the five fixed ones is kept as
                        ' label=value, with the resource text as the key; with a city in column
                        ' 12, the entry is that column's label, "=", then the city text.
                        For i = 0 To Seznam.Count - 1
                            If Len(Seznam(i)) _
                                AndAlso i <> FirmaID _
                                AndAlso i <> TelephoneNameID _
                                AndAlso i <> FirmaTelephoneNumberID _
                                AndAlso i <> MobilePhoneID _
                                AndAlso i <> HomePhoneID _
                                AndAlso Len(Zahlavi(i)) Then
                                'Přidám do Other jenom pokud části něco obsahujou
                                Other = Other & ZbavseUvozovek(Zahlavi(i).ToString) & "=" & _
                                        ZbavseUvozovek(Seznam(i).ToString) & vbVerticalTab
                                OtherSearch = OtherSearch & ZbavseUvozovek(Seznam(i).ToString) & vbVerticalTab
                            End If
                        Next
                        newDR("Other") = Other
                        newDR("OtherSearch") = OtherSearch
                        frmClientDORMETOR.dt_Contacts.Rows.Add(newDR)
                        CelkemVy += 1
                    End If
                Else
                    CelkemErr += 1
                End If
            Catch ex As Exception
                MsgBox(My.Resources.Resource1.Import_RowEx & " " & _
                       ex.Message & " " & _
                       My.Resources.Resource1.Import_RowMsg, _
                       , )
                CelkemErr += 1
            End Try
        End While   ' END While Not reader.EndOfStream

        MsgBox(My.Resources.Resource1.Import_Celkem1 & " " & CelkemImp & " " & _
        My.Resources.Resource1.Import_Celkem2 & " " & CelkemVy & " " & _
        My.Resources.Resource1.Import_Celkem3 & " " & CelkemExp & " " & _
        My.Resources.Resource1.Import_Celkem4 & " " & CelkemErr & " " & _
        My.Resources.Resource1.Import_Celkem5, _
               MsgBoxStyle.Information, My.Resources.Resource1.Import_CelkemMsgTitle)
        ProgressBar1.Value = 0
        Me.Close()
        reader.Close()
    End Sub

    ''' <summary>
    ''' Writes either the chosen contact list or the whole history as delimited text with a header
    ''' line. Two passes run over the rows: the first builds the list of extra columns from all
    ''' Other keys, and the second writes each row's fixed fields followed by its Other values in
    ''' that column order. Values are written as stored, wrapped in the quote string when the check
    ''' box is on.
    ''' </summary>
    Private Sub Export_CSV(ByVal Soubor As String)
        '
        'VSTUP:     Soubor ... jméno soubotu CSV
        '                       GroupContacts.csv
        '                       GroupCalls.csv

        Dim OddelovacCarka As String
        Dim Pocitadlo As Integer = 0
        Dim Vystup As String = ""
        Dim intFile As Integer
        Dim Uvozovky As String
        Dim DR As DataRow
        Dim DRh As DataRow
        Dim i As Integer

        ' FreeFile gives an unused file number for FileOpen and PrintLine; PrintLine ends each
        ' line with a line break, and FileClose at the end releases the file.
        intFile = FreeFile()
        i = 0
        FileOpen(intFile, Soubor, OpenMode.Output, OpenAccess.Write)

        OddelovacCarka = IIf(OptOdd1.Checked, ",", ";").ToString
        Uvozovky = IIf(ChkUvoz.Checked, ControlChars.Quote, "").ToString

        If OptSez1.Checked Or OptSez2.Checked Then
            ' Twice the row count, because both passes below move the bar one step per row,
            ' including rows that the list filter skips.
            ProgressBar1.Maximum = frmClientDORMETOR.dt_Contacts.Rows.Count * 2
            Pocitadlo = 0
            For Each DRh In frmClientDORMETOR.dt_Contacts.Rows
                ' Rows of the other list are skipped in both passes, so only keys used in the
                ' chosen list become columns.
                If (OptSez1.Checked And DRh("Typ").ToString = "1") Or _
                    (OptSez2.Checked And DRh("Typ").ToString = "0") Then
                    ' Vystup gathers the extra column names across rows, each followed by the
                    ' separator.
                    Vystup = DoplnZahlavi(Vystup, DRh("Other").ToString, OddelovacCarka, Uvozovky)
                End If
                Pocitadlo += 1
                ProgressBar1.Value = Pocitadlo
            Next
            ' The extra column names follow the fixed ones directly, and because every part ends
            ' with a separator, each written line ends with one too.
            PrintLine(intFile, _
                      Uvozovky & _
                      "Group" & _
                      Uvozovky & OddelovacCarka & _
                      Uvozovky & _
                      "NamePhone" & _
                      Uvozovky & OddelovacCarka & _
                      Uvozovky & _
                      "TelephoneNumber" & _
                      Uvozovky & OddelovacCarka & _
                      Uvozovky & _
                      "Mobile" & _
                      Uvozovky & OddelovacCarka & _
                      Uvozovky & _
                      "HomePhone" & _
                      Uvozovky & OddelovacCarka & _
                      Vystup)
            'Cyklus pro vypsání položek do csv souboru
            For Each DR In frmClientDORMETOR.dt_Contacts.Rows
                If (OptSez1.Checked And DR("Typ").ToString = "1") Or _
                   (OptSez2.Checked And DR("Typ").ToString = "0") Then
                    ' Every row gets the same column list, so each line has one slot per extra
                    ' column, empty where the row lacks that key.
                    PrintLine(intFile, _
                              Uvozovky & _
                              DR("Skupina").ToString & _
                              Uvozovky & OddelovacCarka & _
                              Uvozovky & _
                              DR("NamePhone").ToString & _
                              Uvozovky & OddelovacCarka & _
                              Uvozovky & _
                              DR("TelephoneNumber").ToString & _
                              Uvozovky & OddelovacCarka & _
                              Uvozovky & _
                              DR("Mobile").ToString & _
                              Uvozovky & OddelovacCarka & _
                              Uvozovky & _
                              DR("HomePhone").ToString & _
                              Uvozovky & OddelovacCarka & _
                              DoplnVetu(Vystup, DR("Other").ToString, OddelovacCarka, Uvozovky))
                    ' i counts written rows for the closing message; rows of the other list are
                    ' not counted.
                    i += 1
                End If
                Pocitadlo += 1
                ProgressBar1.Value = Pocitadlo
            Next
        Else
            ' History has no list filter, so every row is exported and counted.
            ProgressBar1.Maximum = frmClientDORMETOR.dt_History.Rows.Count * 2
            Pocitadlo = 0
            For Each DRh In frmClientDORMETOR.dt_History.Rows
                Vystup = DoplnZahlavi(Vystup, DRh("Other").ToString, OddelovacCarka, Uvozovky)
                Pocitadlo += 1
                ProgressBar1.Value = Pocitadlo
            Next
            'zapíšu záhlaví
            PrintLine(intFile, _
                      Uvozovky & _
                      "Type" & _
                      Uvozovky & OddelovacCarka & _
                      Uvozovky & _
                      "Start_Time" & _
                      Uvozovky & OddelovacCarka & _
                      Uvozovky & _
                      "Long" & _
                      Uvozovky & OddelovacCarka & _
                      Uvozovky & _
                      "NamePhone" & _
                      Uvozovky & OddelovacCarka & _
                      Uvozovky & _
                      "TelephoneNumber" & _
                      Uvozovky & OddelovacCarka & _
                      Vystup)
            'Cyklus pro vypsání položek do csv souboru
            For Each DR In frmClientDORMETOR.dt_History.Rows
                PrintLine(intFile, _
                          Uvozovky & _
                          DR("Typ").ToString & _
                          Uvozovky & OddelovacCarka & _
                          Uvozovky & _
                          DR("Zacatek").ToString & _
                          Uvozovky & OddelovacCarka & _
                          Uvozovky & _
                          DR("Delka").ToString & _
                          Uvozovky & OddelovacCarka & _
                          Uvozovky & _
                          DR("NamePhone").ToString & _
                          Uvozovky & OddelovacCarka & _
                          Uvozovky & _
                          DR("TelephoneNumber").ToString & _
                          Uvozovky & OddelovacCarka & _
                          DoplnVetu(Vystup, DR("Other").ToString, OddelovacCarka, Uvozovky))
                Pocitadlo += 1
                i += 1
                ProgressBar1.Value = Pocitadlo
            Next
        End If
        MsgBox(My.Resources.Resource1.Export_Msg1 & " " & i & " " & _
               My.Resources.Resource1.Export_Msg2, _
               MsgBoxStyle.Information, _
               My.Resources.Resource1.Export_MsgTitle)
        ProgressBar1.Value = 0
        FileClose(intFile)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns Parametry with a quoted, separator-ended column name appended for each key in OtherS
    ''' not yet present, in first-seen order; an empty OtherS returns Parametry unchanged.
    ''' </summary>
    Private Function DoplnZahlavi(ByVal Parametry As String _
                                  , ByVal OtherS As String _
                                  , ByVal Oddelovac As String _
                                  , ByVal Uvozovky As String) As String
        ' doplnění zahlaví
        'Vsupun:   
        '           Parametry ... Jménem PreText. Do něj se ukládají doplňovaná záhlaví různých částí
        '           OtherS
        '           Oddelovac ... Jeden znak - Oddělovač
        '           Uvozovky ....
        Dim poz As Integer
        Dim hh As String
        Dim vh As String
        DoplnZahlavi = Parametry
        ' The trailing vertical tab is dropped before splitting, so the split yields no empty last
        ' entry.
        If Len(OtherS) Then
            'Kontrola na konec řetězce
            If OtherS.Substring(Len(OtherS) - 1, 1) = vbVerticalTab Then OtherS = OtherS.Substring(0, Len(OtherS) - 1)

            For Each vh In OtherS.Split(vbVerticalTab)
                ' An entry without "=" is skipped; the key is the text before the first "=", so a
                ' value may itself contain "=".
                poz = InStr(vh, "=", CompareMethod.Text)
                If poz <> 0 Then
                    ' With Parametry "Mesto","PSC", and key PSC, the text ,"Mesto","PSC", contains
                    ' ,"PSC", so nothing is added; key PS is added because ,"PS", is not found.
                    hh = vh.Substring(0, poz - 1)
                    ' The separator in front keeps a key from matching the end of a longer one.
                    If InStr(Oddelovac & Parametry, Oddelovac & Uvozovky & hh & Uvozovky & Oddelovac) = 0 Then
                        DoplnZahlavi = DoplnZahlavi & Uvozovky & hh & Uvozovky & Oddelovac
                    End If
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Builds the extra part of one export line from the column list made by DoplnZahlavi and one
    ''' row's Other string. The result has one quoted value per column, each followed by the
    ''' separator. An empty column list returns an empty string.
    ''' </summary>
    Private Function DoplnVetu(ByVal Zahlavi As String _
                               , ByVal OtherS As String _
                               , ByVal Oddelovac As String _
                               , ByVal Uvozovky As String) As String
        '
        ' Vložení další věty pro export
        ' Vsupun:   
        '           Zahlavi   ... Jménem PreText. Doplňuje se záhlaví různých částí
        '           OtherS    ...
        '           Oddelovac ... Jeden znak - Oddělovač
        '           Uvozovky  ...
        Dim poz As Integer
        Dim hh As String
        Dim ss As String
        Dim vh As String
        Dim vo() As String
        Dim vt() As String
        Dim voupp As Integer
        Dim vp As Integer

        DoplnVetu = ""
        If Len(Zahlavi) Then
            ' The trailing separator is removed so that splitting gives exactly one element per
            ' column.
            If Zahlavi.Substring(Len(Zahlavi) - 1, 1) = Oddelovac Then Zahlavi = Zahlavi.Substring(0, Len(Zahlavi) - 1)
            ' Do vo se uloží záhlaví do pole vo
            vo = Zahlavi.Split(Oddelovac)
            ' voupp obsahuje horní mez pole vo
            voupp = vo.GetUpperBound(0)
            ' vt holds one value per column; slots never matched stay Nothing and are written as
            ' empty text.
            ReDim vt(voupp)

            If Len(OtherS) Then
                If OtherS.Substring(Len(OtherS) - 1, 1) = vbVerticalTab Then OtherS = OtherS.Substring(0, Len(OtherS) - 1)

                For Each vh In OtherS.Split(vbVerticalTab)
                    poz = InStr(vh, "=", CompareMethod.Text)
                    If poz <> 0 Then
                        ss = vh.Substring(0, poz - 1)
                        ' InStr is 1-based, so Substring(poz) starts just after the "=" while
                        ' Substring(0, poz - 1) ends just before it.
                        hh = vh.Substring(poz)
                        'Doplnění hodnot do správných prvků pole vt
                        For vp = 0 To vo.GetUpperBound(0)
                            ' The key is wrapped in the quote string to match how DoplnZahlavi
                            ' wrote the columns; if a key appears twice in OtherS, the later value
                            ' wins.
                            If Uvozovky & ss & Uvozovky = vo(vp) Then vt(vp) = hh
                        Next
                    End If
                Next
            End If

            ' With columns "Mesto","PSC", and Other PSC=11000 plus a vertical tab, the result is
            ' "","11000", with quotes on, or ,11000, without.
            For Each vh In vt
                DoplnVetu = DoplnVetu & Uvozovky & _
                            vh & _
                            Uvozovky & _
                            Oddelovac
            Next

        End If
    End Function

#End Region ' Import / Export dat 

    ''' <summary>
    ''' Asks for a target file and exports the selected list or history; the dialog title names the
    ''' selection, and the filter follows the separator option.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles Export.Click
        ProgressBar1.Visible = True
        SaveFileDialog1.RestoreDirectory = True
        ' Only the checked option adds its name and closing parenthesis; the other two IIf calls
        ' add empty text.
        SaveFileDialog1.Title = My.Resources.Resource1.Export_Msg3 & " (" & _
                                IIf(OptSez1.Checked, My.Resources.Resource1.Import_Vlastni & ")", "").ToString & _
                                IIf(OptSez2.Checked, My.Resources.Resource1.Import_Centralni & ")", "").ToString & _
                                IIf(OptSez3.Checked, My.Resources.Resource1.Export_Historie & ")", "").ToString
        If OptOdd1.Checked Then  ' ; a ,
            SaveFileDialog1.Filter = My.Resources.Resource1.Export_Filtr1
            SaveFileDialog1.FilterIndex = 1
        End If
        If OptOdd2.Checked Then  ' ; a ,
            SaveFileDialog1.Filter = My.Resources.Resource1.Export_Filtr2
            SaveFileDialog1.FilterIndex = 1
        End If

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Export_CSV(SaveFileDialog1.FileName)
            ' Sets the current directory back to the program folder after the dialog.
            ChDir(Application.StartupPath)
            ProgressBar1.Value = 0
        End If
        Err.Clear()
        ProgressBar1.Visible = True
        ' The form closes whether or not a file was chosen.
        Me.Close()
    End Sub

#Region "Outlook"

    ''' <summary>
    ''' Runs the header-based import after checking the permission flag for the chosen list;
    ''' cancelling the file dialog imports nothing.
    ''' </summary>
    Private Sub CmdOutlook_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles CmdOutlook.Click
        ' spustí vkládání kontaktů klikem na příslušné tlačítko
        ProgressBar1.Visible = True

        ' Pravo_VlastniSeznam gates the personal list and Pravo_CentralniSeznam the central one;
        ' history needs no check because this button is hidden while it is selected.
        If (OptSez1.Checked And Not Pravo_VlastniSeznam) Or (OptSez2.Checked And Not Pravo_CentralniSeznam) Then
            MsgBox(My.Resources.Resource1.Import_NoPerm, MsgBoxStyle.Critical, My.Resources.Resource1.Import_NoPermMsgTitle)
            Exit Sub
        End If
        OpenFileDialog1.Title = My.Resources.Resource1.Import_ImportDat & " (" & _
                                IIf(OptSez1.Checked, My.Resources.Resource1.Import_Vlastni & ")", "").ToString & _
                                IIf(OptSez2.Checked, My.Resources.Resource1.Import_Centralni & ")", "").ToString
        If OptOdd1.Checked Then  ' ; a ,
            OpenFileDialog1.Filter = My.Resources.Resource1.Export_Filtr1
            OpenFileDialog1.FilterIndex = 1
        End If
        If OptOdd2.Checked Then  ' ; a ,
            OpenFileDialog1.Filter = My.Resources.Resource1.Export_Filtr2
            OpenFileDialog1.FilterIndex = 1
        End If
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Import_Outlook(OpenFileDialog1.FileName)
        End If
        Err.Clear()
        ProgressBar1.Visible = False
    End Sub


    ''' <summary>
    ''' Replaces each vertical tab, the entry separator of Other and OtherSearch, with the given
    ''' character.
    ''' </summary>
    Private Function ZbavseVertikalTabaNahrad(ByVal Vstup As String _
                                                , ByVal Znak As Char) As String
        'Procedura nahradí vertikální tabulátor v řetězci zadaným znakem
        ' Vertical tab is the entry separator used in Other and OtherSearch.
        Return Vstup.Replace(vbVerticalTab, Znak)
    End Function

    ''' <summary>
    ''' Strips at most one quote from the start and one from the end, leaving inner quotes: "ab"
    ''' gives ab, ""x"" gives "x", and a lone quote gives an empty string. Empty input is returned
    ''' unchanged.
    ''' </summary>
    Private Function ZbavseUvozovek(ByVal Vstup As String) As String
        'Procedura odstraní znak uvozovek z řetězce
        Dim Vystup As String
        Vystup = Vstup
        If Len(Vstup) Then
            'Kontrola na začátek řetězce
            If (Vystup.StartsWith(ControlChars.Quote)) Then Vystup = Vystup.Remove(0, 1)
            'Kontrola na konec řetězce
            If (Vystup.EndsWith(ControlChars.Quote)) Then
                Vystup = Vystup.Remove(Len(Vystup) - 1, 1)
            End If
        End If
        Return (Vystup)
    End Function

#End Region ' Outlook

    ''' <summary>
    ''' Import fills only the contact lists, so both import buttons are hidden while history is
    ''' selected and shown again otherwise.
    ''' </summary>
    Private Sub OptSez3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptSez3.CheckedChanged
        If OptSez3.Checked Then
            CmdOutlook.Visible = False
            Import.Visible = False
        Else
            CmdOutlook.Visible = True
            Import.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' TopMost is off only when RegGet returns "0" for VzdyNaVrchu in Konstanty; any other value
    ''' turns it on.
    ''' </summary>
    Private Sub frmImport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ProgressBar1.Visible = False
        Me.TopMost = IIf(RegGet("VzdyNaVrchu", "0", "Konstanty") = "0", False, True)
    End Sub

    ''' <summary>
    ''' Runs the fixed-position import after the same permission check as the header-based import,
    ''' with its own messages and file filters.
    ''' </summary>
    Private Sub Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Import.Click
        ProgressBar1.Visible = True

        If (OptSez1.Checked And Not Pravo_VlastniSeznam) Or (OptSez2.Checked And Not Pravo_CentralniSeznam) Then
            MsgBox(My.Resources.Resource1.Import_Permis, MsgBoxStyle.Critical, My.Resources.Resource1.Import_PermisMsgTitle)
            Exit Sub
        End If
        OpenFileDialog1.Title = My.Resources.Resource1.Import_ImportDat & " (" & _
                                IIf(OptSez1.Checked, My.Resources.Resource1.Import_Vlastni & ")", "").ToString & _
                                IIf(OptSez2.Checked, My.Resources.Resource1.Import_Centralni & ")", "").ToString
        If OptOdd1.Checked Then  ' ; a ,
            OpenFileDialog1.Filter = My.Resources.Resource1.Import_Filter1
            OpenFileDialog1.FilterIndex = 1
        End If
        If OptOdd2.Checked Then  ' ; a ,
            OpenFileDialog1.Filter = My.Resources.Resource1.Import_Filter2
            OpenFileDialog1.FilterIndex = 1
        End If
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Import_DSW(OpenFileDialog1.FileName)
            Err.Clear()
        End If
        ProgressBar1.Visible = False
    End Sub

End Class
