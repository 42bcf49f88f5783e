Imports System.IO

''' <summary>Die Regeln, auf denen die Jobs ruhen: Ini-Dateien, Hexzahlen der Spielstände, Feiertage.</summary>
Module RegelnTests

    Sub TestIniDatei()
        Dim ini As New IniDatei With {.Pfad = DatenPfad("Probe.ini")}
        ' The file uses bare line feeds and holds a comment line and a blank line, both of which
        ' must survive the later rewrites.
        File.WriteAllText(ini.Pfad, "; Kommentar" & vbLf & "[Spielstände]" & vbLf & "Max=2" & vbLf & vbLf & "[Highscore]" & vbLf & "Name1=Jürgen" & vbLf)
        ' Namen ohne Rücksicht auf Groß- und Kleinschreibung, fehlender Schlüssel gibt den Standard
        Gleich("Jürgen", ini.WertLesen("HIGHSCORE", "name1", "", 1024), "Wert")
        Gleich("?", ini.WertLesen("Highscore", "Name2", "?", 1024), "fehlender Schlüssel")
        ' A size of 3 returns only two characters.
        Gleich("Jü", ini.WertLesen("Highscore", "Name1", "", 3), "Länge")
        ini.WertSchreiben("HighScore", "Punkte1", "FÜ")
        ini.WertSchreiben("Spielstände", "Max", "3")
        ini.WertSchreiben("Spiel3", "Name1", "Anna")
        Gleich("FÜ", ini.WertLesen("Highscore", "Punkte1", "", 1024), "neuer Schlüssel")
        Gleich("3", ini.WertLesen("Spielstände", "Max", "", 1024), "überschrieben")
        ini.SektionLöschen("highscore")
        Gleich("", ini.WertLesen("Highscore", "Name1", "", 1024), "gelöschte Sektion")
        ' The comment, the blank line and the rewritten Max stay in place, the deleted section
        ' goes together with its added key, and Spiel3 is appended at the end.
        Gleich("; Kommentar|[Spielstände]|Max=3||[Spiel3]|Name1=Anna", String.Join("|", File.ReadAllLines(ini.Pfad)), "übrige Zeilen")
        File.Delete(ini.Pfad)
    End Sub

    Sub TestHexNegativ()
        ' −1234 in four bytes of two's complement is 2^32 − 1234 = FFFFFB2E; 1234 itself is 4 ×
        ' 256 + 210 = 4D2.
        Gleich("FFFFFB2E", ZahlZuHex(-1234, 4), "Zweierkomplement")
        Gleich(-1234, HexZuZahl(ZahlZuHex(-1234, 4)), "zurück")
        Gleich("000004D2", ZahlZuHex(1234, 4), "positiv")
    End Sub

    Sub TestFeiertag()
        Dim Tag = Function(d As Date) Feiertag(d.ToOADate + Versatz, "", "")
        Gleich("Neujahr", Tag(#1/1/2026#), "fest")
        Gleich("Karfreitag", Tag(#4/3/2026#), "nach Ostern")
        Gleich("Pfingstmontag", Tag(#5/25/2026#), "nach Ostern")
        ' A leading # marks a holiday kept only in some states; with the state BY the name comes
        ' without it.
        Gleich("#Allerheiligen", Tag(#11/1/2026#), "nur einige Länder")
        Gleich("Allerheiligen", Feiertag(#11/1/2026#.ToOADate + Versatz, "BY", ""), "im Land")
        ' 18 November 2026 is a Wednesday, the last one before the 23rd.
        Gleich("#Buß- und Bettag", Tag(#11/18/2026#), "Mittwoch vor dem 23.")
        Gleich("", Tag(#3/10/2026#), "kein Feiertag")
        Gleich("", Tag(#10/3/1989#), "Einheit erst ab 1990")
    End Sub

End Module
