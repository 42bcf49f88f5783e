Module FarbModul
    ''' <summary>Die umgekehrte Farbe, für Schrift auf farbigem Grund.</summary>
    Public Function FarbUmkehr(Farbe As Color) As Color
        Return Color.FromArgb(Farbe.A, 255 - Farbe.R, 255 - Farbe.G, 255 - Farbe.B)
    End Function
End Module
