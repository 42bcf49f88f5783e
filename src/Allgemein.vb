Module Allgemein
    Private Zufall As New Random()

    ''' <summary>Eine zufällige ganze Zahl von Von bis Bis, beide eingeschlossen.</summary>
    Public Function Zufallszahl(Von As Integer, Bis As Integer) As Integer
        Return Zufall.Next(Von, Bis + 1)
    End Function

    ''' <summary>Der Text mittig, auf genau Breite Zeichen aufgefüllt oder gekürzt.</summary>
    Public Function TextUmsetzung(Text As String, Breite As Integer) As String
        If Len(Text) >= Breite Then Return Left(Text, Breite)
        Dim Links As Integer = (Breite - Len(Text)) \ 2
        Return (Space(Links) & Text).PadRight(Breite)
    End Function

    ''' <summary>Kurzform eines Betrags für schmale Spalten, z. B. 12500 als "12,5 T".</summary>
    Public Function ZahlKürzel(Zahl As Integer) As String
        If Math.Abs(Zahl) < 10000 Then Return CStr(Zahl)
        If Math.Abs(Zahl) < 10000000 Then Return Format(Zahl / 1000, "0.#") & " T"
        Return Format(Zahl / 1000000, "0.#") & " M"
    End Function

    ''' <summary>Genau 2 × Bytes Hexziffern, negative Zahlen im Zweierkomplement.</summary>
    Public Function ZahlZuHex(Zahl As Integer, Bytes As Integer) As String
        Return Right(New String("0"c, 2 * Bytes) & Hex(Zahl), 2 * Bytes)
    End Function

    Public Function HexZuZahl(Text As String) As Integer
        If Text = "" Then Return 0
        Return Convert.ToInt32(Text, 16)
    End Function
End Module
