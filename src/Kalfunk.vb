''' <summary>
''' Calendar helpers for the game board: days in a month, German month names, and the German public
''' holiday on a given day. Feiertag takes a day number on Kalfunk's own scale, turns it back into a
''' date, and matches it both against its offset from Easter Sunday and against fixed month-day
''' pairs. Easter comes from Ostersonntag for the date's own year, so every call recomputes it.
''' Regional holidays are marked with "#" unless the given state code appears in their list.
''' </summary>
Module Kalfunk
    ' Kalfunk zählt die Tage ab seinem eigenen Nullpunkt: Tag = OLE-Datum + 965288.
    Public Const Versatz As Integer = 965288

    ''' <summary>
    ''' Index 0 is empty so that a month number from 1 to 12 indexes directly.
    ''' </summary>
    Private ReadOnly Monatsnamen() As String = {"", "Januar", "Februar", "März", "April", "Mai", "Juni",
        "Juli", "August", "September", "Oktober", "November", "Dezember"}

    Public Function TageImMonat(Monat As Integer, Jahr As Integer) As Integer
        Return Date.DaysInMonth(Jahr, Monat)
    End Function

    Public Function MonatsName(Monat As Integer, Jahr As Integer) As String
        Return Monatsnamen(Monat)
    End Function

    ''' <summary>Ostersonntag nach der Gaußschen Osterformel (gregorianisch).</summary>
    Private Function Ostersonntag(Jahr As Integer) As Date
        ' For 2024: a = 10, b = 20, c = 24, h = 4, l = 5, m = 0. This gives 123, so month 123 \ 31
        ' = 3 and day 123 Mod 31 + 1 = 31, which is 31 March.
        Dim a As Integer = Jahr Mod 19, b As Integer = Jahr \ 100, c As Integer = Jahr Mod 100
        Dim d As Integer = b \ 4, e As Integer = b Mod 4, f As Integer = (b + 8) \ 25
        Dim g As Integer = (b - f + 1) \ 3, h As Integer = (19 * a + b - d - g + 15) Mod 30
        Dim i As Integer = c \ 4, k As Integer = c Mod 4
        Dim l As Integer = (32 + 2 * e + 2 * i - h - k) Mod 7
        Dim m As Integer = (a + 11 * h + 22 * l) \ 451
        Dim Monat As Integer = (h + l - 7 * m + 114) \ 31
        Return New Date(Jahr, Monat, ((h + l - 7 * m + 114) Mod 31) + 1)
    End Function

    ''' <summary>
    ''' Der Name des Feiertags am Tag (Kalfunk-Tageszahl), sonst "". Feiertage, die nur einige
    ''' Bundesländer begehen, bekommen ein "#" davor, wenn Bundesland keines von ihnen nennt.
    ''' </summary>
    Public Function Feiertag(Tag As Double, Bundesland As String, Land As String) As String
        ' .Date drops any fraction of a day before comparing.
        Dim d As Date = Date.FromOADate(Tag - Versatz).Date
        Dim j As Integer = d.Year
        ' This is the distance in days from Easter Sunday of the same year. For example, 60 days
        ' after Easter is Fronleichnam.
        Dim Ostern As Integer = CInt((d - Ostersonntag(j)).TotalDays)
        Dim Name As String = "", Länder As String = ""
        Select Case Ostern
            Case -2 : Name = "Karfreitag"
            Case 0 : Name = "Ostersonntag"
            Case 1 : Name = "Ostermontag"
            Case 39 : Name = "Christi Himmelfahrt"
            Case 49 : Name = "Pfingstsonntag"
            Case 50 : Name = "Pfingstmontag"
            Case 60 : Name = "Fronleichnam" : Länder = "BW BY HE NW RP SL"
        End Select
        ' The key is month × 100 + day, so 3 October becomes 1003. A match here overwrites any
        ' Easter-based name.
        Select Case d.Month * 100 + d.Day
            Case 101 : Name = "Neujahr"
            Case 106 : Name = "Heilige Drei Könige" : Länder = "BW BY ST"
            Case 501 : Name = "Tag der Arbeit"
            Case 815 : Name = "Mariä Himmelfahrt" : Länder = "BY SL"
            Case 1003 : If j >= 1990 Then Name = "Tag der Deutschen Einheit"
            Case 1031 : Name = "Reformationstag" : Länder = "BB HB HH MV NI SH SN ST TH"
            Case 1101 : Name = "Allerheiligen" : Länder = "BW BY NW RP SL"
            Case 1225 : Name = "1. Weihnachtstag"
            Case 1226 : Name = "2. Weihnachtstag"
        End Select
        ' Buß- und Bettag: der Mittwoch vor dem 23. November
        If d.Month = 11 And d.Day >= 16 And d.Day <= 22 And d.DayOfWeek = DayOfWeek.Wednesday Then
            Name = "Buß- und Bettag" : Länder = "SN"
        End If
        ' InStr finds the code anywhere in the list, and Bundesland is upper-cased first, so "by"
        ' matches "BY". A regional holiday looked up with an empty Bundesland always gets the "#".
        If Länder <> "" And (Bundesland = "" Or InStr(Länder, UCase(Bundesland)) = 0) Then Name = "#" & Name
        Return Name
    End Function
End Module
