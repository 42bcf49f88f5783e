''' <summary>Das Hauptfenster, wie das Programm es zusammenfügt: Züge, Felder, Monate, Spielende.</summary>
Partial Class Hauptfenster

    Shared Sub TestComputerspielMonatswechsel()
        ' Two computer seats and no human seat.
        Dim h As Hauptfenster = Spiel(0, 2)
        ' Dezember 2025 nur mit Geschäften: außer den 1000 € zum Monatsende gibt es keine sonstigen Einnahmen.
        h.Monat(#12/1/2025#)
        h.Schnell()
        Warte(Function() h.SpielDatum = #1/1/2026#, 120)
        Dim Unterhalt As Integer = 0
        For N As Integer = 1 To 2
            ' After the switch, December is the middle column N × 3 − 1, so seat 1 uses column 2
            ' and seat 2 uses column 5.
            Gleich(1000, h.Billianz(N * 3 - 1).Sonst, "Sonstiges im Dezember, Spieler " & N)
            Unterhalt += h.Billianz(N * 3 - 1).Unterhalt
            ' Das Geld ist das Startgeld plus alles, was die drei Monatsspalten gebucht haben.
            Dim Summe As Integer = 5000
            ' Over a seat's three columns, Einnahmen minus EKauf and GKauf, plus Sonst, minus
            ' Unterhalt, added to the 5000 € start, must equal the cash.
            For k As Integer = N * 3 - 2 To N * 3
                With h.Billianz(k)
                    Summe += .Einnahmen - .EKauf - .GKauf + .Sonst - .Unterhalt
                End With
            Next
            Gleich(Summe, h.SpielerDaten(N).Geld, "Geld und Bilanz, Spieler " & N)
            ' Jahreswechsel: das abgelaufene Jahr ist die Summe der zwölf Monate
            Dim Jahr As Integer = 0
            ' Seat N's months occupy Diagramm (N − 1) × 13 + 1 to + 12, and the year total sits at
            ' N × 13 − 1.
            For I As Integer = 1 To 12
                Jahr += h.Diagramm((N - 1) * 13 + I).MAusgaben
            Next
            Prüfe(Jahr > 0, "Ausgaben im Jahr")
            Gleich(Jahr, h.Diagramm(N * 13 - 1).JAusgaben, "Jahresausgaben, Spieler " & N)
        Next
        Prüfe(Unterhalt > 0, "Unterhalt für gekaufte Geschäfte")
        ' NeuerMonat holds the month name and a two-digit year, padded with spaces.
        Gleich(" Januar 26  ", h.NeuerMonat, "Laufschrift")
    End Sub

    Shared Sub TestDatumEinstellen()
        Dim h As Hauptfenster = Spiel(2, 0)
        h.Monat(#4/1/2026#, False)
        ' April 2026: Karfreitag 3., Ostern 5./6., Samstage 4., 11., 18., 25., Sonntage 5., 12., 19., 26.
        Dim Status As String = ""
        For i As Integer = 1 To 30
            Status &= h.Besitz(i).Status
        Next
        ' One digit per field 1 to 30: 1 on the Saturdays 4, 11, 18 and 25, 2 on the Sundays and
        ' on the holidays 3 and 6, and 0 elsewhere.
        Gleich("002122000012000001200000120000", Status, "Felder")
        Prüfe(h.Abdeckung(3).Visible And h.Abdeckung(3).Image IsNot Nothing, "Feiertag abgedeckt")
        Prüfe(h.Abdeckung(4).Visible And h.Abdeckung(4).Image IsNot Nothing, "Ereignisfeld abgedeckt")
        Prüfe(Not h.Abdeckung(7).Visible, "Geschäft frei")
        ' April has no 31st, so field 31 is covered without an image.
        Prüfe(h.Abdeckung(31).Visible And h.Abdeckung(31).Image Is Nothing, "31. April schlicht abgedeckt")
        Warte(Function() h.Label14.Text = "  April 26  " And Not h.Timer1.Enabled)
    End Sub

    Shared Sub TestEreigniskarten()
        ' Three human seats; field 5 is an event field, and each Ziehe fixes the next card, queues
        ' OK for it and lands seat 1 on 5.
        Dim h As Hauptfenster = Spiel(3, 0)
        h.Monat(#3/1/2026#)
        h.Besitz(5).Status = 1
        h.Schnell()
        Dim Geld = Function(i As Integer) h.SpielerDaten(i).Geld
        Dim Ziehe = Sub(Aktion As String)
                        Kartenstapel(Aktion)
                        Antworte("EreigniskartenDialog", DialogResult.OK)
                        h.Landen(1, 5)
                    End Sub
        Ziehe("SP50")
        ' Seat 1 gains 50 € from each of the two others: 5000 + 2 × 50 = 5100.
        Prüfe(Geld(1) = 5100 And Geld(2) = 4950 And Geld(3) = 4950, "Spende")
        Ziehe("EK-300")
        Prüfe(Geld(1) = 4800 And h.Jackpot = 300, "Steuer in den Jackpot")
        h.Besitz(18).Besitzer = 2
        Ziehe("CH500")
        ' Seat 2 owns field 18, so the 500 € come from seat 2: 4950 − 500 = 4450.
        Prüfe(Geld(1) = 5300 And Geld(2) = 4450, "Lotterie zahlt der Besitzer von Feld 18")
        Ziehe("JA")
        Prüfe(Geld(1) = 5600 And h.Jackpot = 0, "Jackpot")
        h.Besitz(20).Besitzer = 1 : h.Besitz(9).Besitzer = 1
        Ziehe("GE30")
        ' 30 € for each of the two fields 9 and 20: 5600 + 60 = 5660.
        Gleich(5660, Geld(1), "Geschenk je Geschäft")
        Ziehe("PR")
        ' Fields at 100 € per field number are worth 900 + 2000; with 5660 cash that makes 8560,
        ' and 10 % of it is 856.
        Prüfe(Geld(1) = 5660 - 856 And h.Jackpot = 856, "10 % von Geschäften und Geld")
        Ziehe("AR100")
        ' 100 € move from the jackpot to seat 1: 4804 + 100 = 4904 and 856 − 100 = 756.
        Prüfe(Geld(1) = 4904 And h.Jackpot = 756, "Dividende aus dem Jackpot")
        ' This Yes is queued before Ziehe's OK, so the first card is declined and the redrawn one
        ' accepted: 4904 + 1000 = 5904.
        Antworte("EreigniskartenDialog", DialogResult.Yes)
        Ziehe("JE1000")
        Gleich(5904, Geld(1), "abgelehnt, neu gezogen und angenommen")
        Ziehe("GS")
        Gleich(1, h.SpielerDaten(1).Gutschein, "Gutschein")
        Ziehe("NW")
        Gleich(1, h.Reihe, "noch einmal an der Reihe")
        ' Seat 3 on 17 and seat 1 landing on 5 swap places through their entries in the
        ' TauschDialog.
        h.SpielerDaten(3).Feld = 17
        Antworte("TauschDialog", Sub(f)
                                     Wähle(TauschDialog.ListBox1, "#1")
                                     Wähle(TauschDialog.ListBox2, "#3")
                                     f.DialogResult = DialogResult.OK
                                 End Sub)
        Ziehe("FT")
        Prüfe(h.SpielerDaten(1).Feld = 17 And h.SpielerDaten(3).Feld = 5, "Standorte getauscht")
        Ziehe("VG")
        Warte(Function() Not h.Timer3.Enabled)
        ' From field 5, seat 1 moves forward to its own field 9, the nearer of 9 and 20; Timer3
        ' runs the move.
        Gleich(9, h.SpielerDaten(1).Feld, "vor zum eigenen Geschäft")
        ' Meant for the landing three fields back from 5, on field 2.
        Antworte("GeschäftDialog", DialogResult.Cancel)
        Ziehe("ZG")
        Warte(Function() Not h.Timer5.Enabled)
        Gleich(2, h.SpielerDaten(1).Feld, "drei Felder zurück")
        Gleich(0, Unbeantwortet(), "offene Antworten")
    End Sub

    Shared Sub TestFeiertagsbonus()
        Dim h As Hauptfenster = Spiel(2, 0)
        h.Monat(#12/1/2025#, False)
        ' 25 December 2025 pays the 200 € holiday bonus.
        h.Landen(1, 25)
        Gleich(5200, h.SpielerDaten(1).Geld, "200 € am Feiertag")
        Prüfe(Gezeigt.Contains("MsgBox: 1. Weihnachtstag: Zur Feier des Tages gibt es 200 € von der Bank."), "Name als Titel")
        h.Monat(#11/1/2025#, False)
        h.Landen(1, 1)
        ' 1 November is kept only in some states, yet the message shows the name without the #.
        Prüfe(Gezeigt.Last().StartsWith("MsgBox: Allerheiligen:"), "ohne #")
    End Sub

    Shared Sub TestGeburtstagFreitag13UndHeute()
        Dim h As Hauptfenster = Spiel(3, 0)
        h.Monat(#3/1/2026#)
        h.SpielerDaten(1).GDatum = "10. März 1970"
        h.Landen(1, 10)
        ' GDatum matches 10 March, so each of the two others pays 500 €: 5000 + 2 × 500 = 6000 and
        ' 5000 − 500 = 4500.
        Prüfe(h.SpielerDaten(1).Geld = 6000 And h.SpielerDaten(3).Geld = 4500, "500 € von jedem")
        h.Jackpot = 700
        h.Landen(1, 13)
        ' 13 March 2026 is a Friday, so seat 1 takes the 700 € jackpot: 6000 + 700.
        Prüfe(h.SpielerDaten(1).Geld = 6700 And h.Jackpot = 0, "Freitag, der 13.")
        h.SpielerDaten(1).GDatum = ""
        ' Landing on today's day in the current month pays 10000 €: 6700 + 10000 = 16700.
        h.Monat(DateSerial(Now.Year, Now.Month, 1))
        h.Landen(1, Now.Day)
        Gleich(16700, h.SpielerDaten(1).Geld, "heute 10000 €")
    End Sub

    Shared Sub TestSchuldenUndSpielende()
        Dim ini As New IniDatei With {.Pfad = DatenPfad("SaveGame.ini")}
        For Each Eintrag In {"Max=2", "Name1=Alt1", "Punkte1=9000", "Name2=Alt2", "Punkte2=3000"}
            ini.WertSchreiben("Highscore", Split(Eintrag, "=")(0), Split(Eintrag, "=")(1))
        Next
        ini.WertSchreiben("Spiel1", "Datum", "gespeichert")
        Dim h As Hauptfenster = Spiel(3, 0)
        h.SpielstandNummer = 1
        h.SpielerDaten(2).Geld = -5000
        ' Seat 3 is already warned and seat 2 is not; both are below zero.
        h.SpielerDaten(3).Geld = -5000 : h.SpielerDaten(3).Warnung = True
        h.Besitz(4).Besitzer = 3
        Dim Monatsende = Sub()
                             For N As Integer = 1 To 3
                                 ' With every seat on field 32, FeldAnweisung carries out the
                                 ' month end that the checks below test.
                                 h.SpielerDaten(N).Feld = 32
                             Next
                             h.FeldAnweisung()
                         End Sub
        Monatsende()
        ' A second month end below zero removes seat 3 and returns field 4 to the bank; a first
        ' one only warns seat 2.
        Prüfe(h.SpielerDaten(3).Ausgeschieden And h.Besitz(4).Besitzer = 0, "zweiter Monat im Minus: ausgeschieden")
        Prüfe(h.SpielerDaten(2).Warnung And Not h.SpielerDaten(2).Ausgeschieden, "erster Monat im Minus: gewarnt")
        Dim Tabelle As New List(Of String)
        Antworte("HighScoreDialog", Sub(f)
                                        For Each Zeile As ListViewItem In HighScoreDialog.ListView1.Items
                                            Tabelle.Add(Zeile.SubItems(1).Text & " " & Zeile.SubItems(2).Text)
                                        Next
                                        f.DialogResult = DialogResult.OK
                                    End Sub)
        Monatsende()
        ' Seat 2 now drops out as well, leaving seat 1 alone; its 7000 € slots in between the
        ' stored 9000 and 3000, and Max becomes 3.
        Gleich("Alt1 9000 €|Anna 7000 €|Alt2 3000 €", String.Join("|", Tabelle), "Highscore")
        Gleich("3", ini.WertLesen("HighScore", "Max", "", 1024), "Einträge")
        ' Save slot 1 of the running game loses its Datum, and the game window is disposed.
        Gleich("", ini.WertLesen("Spiel1", "Datum", "", 1024), "Spielstand gelöscht")
        Prüfe(h.IsDisposed And Startfenster.Visible, "zurück zum Startfenster")
        ' Scheiden die letzten beiden im selben Monat aus, endet das Spiel ebenso.
        h = Spiel(2, 0)
        h.SpielerDaten(1).Geld = -5000 : h.SpielerDaten(2).Geld = -5000
        h.SpielerDaten(1).Warnung = True : h.SpielerDaten(2).Warnung = True
        Antworte("HighScoreDialog", DialogResult.OK)
        Monatsende()
        ' No seat remains, which ends the game in the same way and uses up the HighScoreDialog
        ' answer.
        Prüfe(h.IsDisposed And Unbeantwortet() = 0, "keiner übrig: Spielende")
    End Sub

    Shared Sub TestWürfeln()
        Dim h As Hauptfenster = Spiel(2, 0)
        h.Monat(#3/1/2026#)
        h.Schnell()
        Antworte("GeschäftDialog", DialogResult.Cancel)
        h.Button1.PerformClick()
        Warte(Function() h.Reihe = 2)
        ' After Button1 the die has an image and has left Left 347, and seat 1's field equals the
        ' roll.
        Prüfe(h.PictureBox1.Image IsNot Nothing And h.PictureBox1.Left <> 347, "Würfel geflogen")
        Gleich(h.Gewürfelt, h.SpielerDaten(1).Feld, "gezogen")
        Gleich(0, Unbeantwortet(), "Feld ausgewertet")
    End Sub

    Shared Sub TestUhrUndBlinken()
        Dim h As Hauptfenster = Spiel(2, 0)
        h.ZeigMin = -1
        ' ZeigMin −1 matches no minute, so the wait ends only once the clock has stored the
        ' current one.
        Warte(Function() h.ZeigMin = Now.Minute)
        h.SpielerDaten(1).Warnung = True
        For Each Sichtbar As Boolean In {True, False}
            ' Waits for the first half of a second whose parity gives the expected state: odd
            ' seconds show the warned seat's labels, even ones hide them, and Label3 stays
            ' visible.
            Warte(Function() (Now.Second Mod 2 = 1) = Sichtbar And Now.Millisecond < 500)
            h.Timer4_Tick(Nothing, Nothing)
            Prüfe(h.Label1.Visible = Sichtbar And h.Label2.Visible = Sichtbar And h.Label3.Visible, "Blinken")
        Next
    End Sub

End Class
