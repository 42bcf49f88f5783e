' Das Spielbrett: die 31 Geschäfte (Felder 1 bis 31) und die Farben der sechs Spielplätze.
Module Module1
    ''' <summary>
    ''' Indexed by field number, so index 0 is only a filler and fields 1 to 31 map directly; a Feld
    ''' outside 0 to 31 throws IndexOutOfRangeException in every field lookup of this module.
    ''' </summary>
    Private ReadOnly Namen() As String = {"",
        "Kiosk", "Bäckerei",
        "Metzgerei", "Blumenladen", "Friseursalon",
        "Taxiunternehmen", "Eisdiele", "Buchhandlung",
        "Apotheke", "Optiker",
        "Modehaus", "Schuhgeschäft", "Juwelier",
        "Busunternehmen", "Fahrradladen",
        "Supermarkt", "Bank", "Lotto-Annahmestelle",
        "Elektromarkt", "Möbelhaus",
        "Autohaus", "Reisebüro", "Fluggesellschaft",
        "Restaurant", "Hotel",
        "Kino", "Theater", "Spielhalle",
        "Kaufhaus", "Einkaufszentrum", "Freizeitpark"}

    ' 1 = feste Miete, 2 = Roll&Rent, 3/4/5 = Verkehr 1/2/3
    Private ReadOnly Arten() As Integer = {0,
        1, 2, 1, 2, 1, 3, 2, 1, 1, 1, 1, 2, 1, 4, 2, 1,
        1, 2, 1, 2, 1, 2, 5, 1, 2, 2, 1, 2, 1, 2, 1}

    ' Die Farbgruppen wie in MonopolBildung: 1–2, 3–5, 6–8, 9–10, 11–13, 14–15, 16–18, 19–20,
    ' 21–23, 24–25, 26–28, 29–31.
    Private ReadOnly Gruppe() As Integer = {0,
        0, 0, 1, 1, 1, 2, 2, 2, 3, 3, 4, 4, 4, 5, 5, 6,
        6, 6, 7, 7, 8, 8, 8, 9, 9, 10, 10, 10, 11, 11, 11}
    ''' <summary>
    ''' Twelve colours, indexed by the group number 0 to 11 that Gruppe assigns to a field.
    ''' </summary>
    Private ReadOnly Gruppenfarbe() As Color = {Color.SaddleBrown, Color.LightSkyBlue, Color.HotPink,
        Color.Orange, Color.Red, Color.Yellow, Color.Green, Color.DarkBlue, Color.DarkViolet,
        Color.Gray, Color.Turquoise, Color.Gold}
    ''' <summary>
    ''' Same order as Gruppenfarbe, so one group number selects both the colour and its adjective.
    ''' </summary>
    Private ReadOnly Gruppenname() As String = {"braunen", "hellblauen", "rosafarbenen",
        "orangen", "roten", "gelben", "grünen", "dunkelblauen", "violetten",
        "grauen", "türkisen", "goldenen"}

    Private ReadOnly Spielerfarben() As Color = {Color.Black, Color.Red, Color.Blue, Color.LimeGreen,
        Color.Yellow, Color.Magenta, Color.Cyan}
    ''' <summary>
    ''' Seats 1 to 6 line up with Spielerfarben, so seat 2 is Blue and named Blau; index 0 has a
    ''' colour but no name.
    ''' </summary>
    Private ReadOnly Spielerfarbnamen() As String = {"", "Rot", "Blau", "Grün", "Gelb", "Magenta", "Cyan"}

    Public Function Geschäftsname(Feld As Integer) As String
        Return Namen(Feld)
    End Function

    Public Function Geschäftsfarbe(Feld As Integer) As Color
        ' Two lookups, field to group and group to colour: field 10 gives group 3 and so Orange.
        Return Gruppenfarbe(Gruppe(Feld))
    End Function

    Public Function ZahlArt(Feld As Integer) As Integer
        Return Arten(Feld)
    End Function

    ''' <summary>Der Faktor der Roll&amp;Rent-Miete; die teureren Gruppen ab Feld 16 haben 1,5.</summary>
    Public Function Zuschlag(Feld As Integer) As Single
        ' Only the lower bound is checked: field 15 gives 1, while field 16 and every higher
        ' number give 1.5.
        If Feld >= 16 Then Return 1.5
        Return 1
    End Function

    ''' <summary>Die Mietregel in Worten; "xx" wird durch den Betrag ersetzt.</summary>
    Public Function EinnahmenText(Feld As Integer) As String
        ' Case Else catches type 5 and also any other value, so the filler field 0 gets the last
        ' text too.
        Select Case Arten(Feld)
            ' In the tests, field 10 is type 1 and its card reads Miete: 200 €.
            Case 1 : Return "Miete: xx €"
            Case 2 : Return "Miete: xx € mal die gewürfelte Augenzahl"
            Case 3 : Return "Miete: xx € mal die Augensumme zweier Würfel"
            Case 4 : Return "Miete: xx € mal die Augenzahl eines Würfels"
            Case Else : Return "Miete: xx € mal die Zahl der Würfe bis zur ersten Eins"
        End Select
    End Function

    Public Function MonopolFarbe(Feld As Integer) As String
        Return Gruppenname(Gruppe(Feld))
    End Function

    ''' <summary>Der Mietfaktor, wenn einem Spieler die ganze Farbgruppe gehört.</summary>
    Public Function MonopolFaktor(Feld As Integer) As Integer
        ' The factor is 2 for every field; the tests expect field 10's rent to go from 200 € to
        ' 400 € and field 7's Roll&Rent rent to double once the owner holds the whole group.
        Return 2
    End Function

    Public Function SpielerFarbe(Platz As Integer) As Color
        Return Spielerfarben(Platz)
    End Function

    Public Function SpielerFarbname(Platz As Integer) As String
        Return Spielerfarbnamen(Platz)
    End Function
End Module
