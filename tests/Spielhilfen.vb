Imports System.IO

''' <summary>Hilfen der Tests, um ein Spiel so zu beginnen und zu führen, wie das Programm es tut.</summary>
Partial Class Hauptfenster

    ''' <summary>
    ''' Beginnt ein neues Spiel aus den Steuerelementen des Startfensters, wie "Neues Spiel" es tut,
    ''' und wartet, bis der erste Zug begonnen hat (LoginForm1 bricht der Testlauf dabei ab).
    ''' </summary>
    Shared Function Spiel(Menschen As Integer, Computer As Integer) As Hauptfenster
        Startfenster.NumericUpDown1.Value = Menschen
        Startfenster.NumericUpDown2.Value = Computer
        Dim h As New Hauptfenster With {.SpielstandNummer = 0}
        h.Show()
        Warte(Function() h.Reihe > 0)
        Return h
    End Function

    ''' <summary>Legt einen anderen Monat aus, alle Tage als Geschäfte der Bank.</summary>
    Sub Monat(Datum As Date, Optional NurGeschäfte As Boolean = True)
        SpielDatum = Datum
        DatumEinstellen()
        If NurGeschäfte Then
            For i As Integer = 1 To 31
                Besitz(i).Status = 0
            Next
        End If
    End Sub

    ''' <summary>Der Spieler Platz kommt auf das Feld und es wird ausgewertet.</summary>
    Sub Landen(Platz As Integer, Feld As Integer)
        Reihe = Platz
        SpielerDaten(Platz).Feld = Feld
        FeldAnweisung()
    End Sub

    Shared Sub Kartenstapel(Aktion As String)
        File.WriteAllText(DatenPfad("ereigniskarten.ini"), "[Karten]" & vbLf & "Max=1" & vbLf & "[Karte1]" & vbLf & "Text=" & Aktion & vbLf & "Aktion=" & Aktion & vbLf)
    End Sub

    Sub Schnell()
        For Each t As Timer In {Timer2, Timer3, Timer5}
            t.Interval = 1
        Next
    End Sub

    Shared Sub Wähle(Liste As ListBox, Anfang As String)
        Liste.SelectedIndex = Liste.Items.Cast(Of String).ToList().FindIndex(Function(s) s.StartsWith(Anfang))
    End Sub

End Class
