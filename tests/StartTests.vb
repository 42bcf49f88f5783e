Imports System.IO

''' <summary>Startfenster, Spielstände und die Registrierung, wie das Programm sie aufruft.</summary>
Partial Class Hauptfenster

    ''' <summary>
    ''' Both seat combinations, one human with no computer and four humans with three computers,
    ''' must be refused: the click only produces a message box, and the start window stays up with
    ''' no game window open.
    ''' </summary>
    Shared Sub TestStartfensterBrauchtZweiSitze()
        For Each Sitze As Integer() In {New Integer() {1, 0}, New Integer() {4, 3}}
            Startfenster.NumericUpDown1.Value = Sitze(0)
            Startfenster.NumericUpDown2.Value = Sitze(1)
            Startfenster.Show()
            Startfenster.Button1.PerformClick()
            ' No answer is registered here, so the timer in Testlauf confirms this message box
            ' with OK and records it in Gezeigt as "MsgBox: caption: text".
            Prüfe(Gezeigt.Last().StartsWith("MsgBox: Neues Spiel:"), "Meldung")
            Prüfe(Startfenster.Visible And Not Application.OpenForms.OfType(Of Hauptfenster).Any(), "kein Spiel")
        Next
    End Sub

    ''' <summary>
    ''' Starts a game with two humans and one computer player through the start window, then checks
    ''' the seats, names, start money, date and turn label once the first turn has begun.
    ''' </summary>
    Shared Sub TestNeuesSpielAusDemStartfenster()
        With Startfenster
            .NumericUpDown1.Value = 2 : .NumericUpDown2.Value = 1
            .TextBox1.Text = "Ute" : .DateTimePicker1.Value = #3/15/1970#
            .TextBox3.Text = "Rechner"
            .Show()
            .Button1.PerformClick()
        End With
        ' The game window is read from the default instance, so these checks see the window the
        ' click opened only if the click showed My.Forms.Hauptfenster.
        Dim h As Hauptfenster = My.Forms.Hauptfenster
        Warte(Function() h.Reihe = 1)
        Prüfe(h.Visible And Not Startfenster.Visible, "Hauptfenster statt Startfenster")
        Prüfe(h.Spieler = 2 And h.Gegner = 1, "Sitze")
        ' With two humans in seats 1 and 2, the single computer player sits in seat 3, which is
        ' why its name is read from SpielerDaten(3).
        Gleich("Ute|15. März 1970|Rechner", h.SpielerDaten(1).Name & "|" & h.SpielerDaten(1).GDatum & "|" & h.SpielerDaten(3).Name, "Namen und Geburtstag")
        ' Field -1 is the starting place before the first board field.
        Prüfe(h.SpielerDaten(3).Geld = 5000 And h.SpielerDaten(3).Feld = -1, "Startgeld und Start")
        Prüfe(h.SpielerDaten(1).Neigung <> h.SpielerDaten(2).Neigung, "Neigung je Sitz")
        ' DateSerial with day 1 has no time part, so the game date must be exactly the first of
        ' the current month.
        Gleich(DateSerial(Now.Year, Now.Month, 1), h.SpielDatum, "Spieldatum")
        Gleich("An der Reihe: Ute", h.Label13.Text, "Zug")
    End Sub

    Shared Sub TestRegistrierung()
        Dim Offen As Boolean
        ' The answer enters a wrong password and clicks OK, notes whether the dialog is still
        ' visible, then cancels it so the game start can go on.
        Antworte("LoginForm1", Sub(f)
                                   LoginForm1.EMailTextBox.Text = "spieler@example.org"
                                   LoginForm1.SerieNumericUpDown.Value = 7
                                   LoginForm1.PasswordTextBox.Text = "falsch"
                                   LoginForm1.OK.PerformClick()
                                   Offen = f.Visible
                                   f.DialogResult = DialogResult.Cancel
                               End Sub)
        ' The registration dialog opens while Spiel is waiting for the first turn, and the timer
        ' answers it there.
        Dim h As Hauptfenster = Spiel(2, 0)
        Prüfe(Offen And Gezeigt.Contains("MsgBox: Registrierung: Das Passwort ist nicht gültig."), "abgelehnt")
        ' Aufräumen deleted this file before the test, so it can only exist if the rejected entry
        ' wrote it.
        Prüfe(Not File.Exists(DatenPfad("ZeitGeld.ini")), "nichts geschrieben")
        Prüfe(h.Reihe = 1 And h.Button1.Enabled And h.RegZeit = 600, "das Spiel geht weiter")
        ' Nach 600 Takten kommt die Abfrage beim nächsten Menschen wieder, vorher nicht.
        h.RegZeit = 1
        ' With one tick left, changing the turn must not bring the dialog back.
        h.NächsterSpieler()
        h.RegZeit = 0
        ' At zero the dialog appears again; the single registered answer is already used, so the
        ' timer cancels it as unexpected.
        h.NächsterSpieler()
        ' Two entries: one at the game start and one when RegZeit reached zero.
        Gleich(2, Gezeigt.FindAll(Function(s) s.StartsWith("LoginForm1")).Count, "Abfragen")
    End Sub

    ''' <summary>
    ''' Saves a game through the end button and loads it through the start window, expecting every
    ''' changed value to survive the round trip.
    ''' </summary>
    Shared Sub TestBeendenSpeichernUndLaden()
        Startfenster.NumericUpDown1.Value = 2 : Startfenster.NumericUpDown2.Value = 0
        Startfenster.Show()
        Startfenster.Button1.PerformClick()
        Dim h As Hauptfenster = My.Forms.Hauptfenster
        Warte(Function() h.Reihe = 1)
        ' Negative and unusual values are used so that a lost sign or a field reset to its default
        ' changes the compared string.
        h.SpielerDaten(1).Geld = -1234 : h.SpielerDaten(1).Feld = 7 : h.SpielerDaten(1).Warnung = True
        h.SpielerDaten(2).Gutschein = 1
        h.Besitz(7).Besitzer = 2 : h.Besitz(10).Status = 2
        h.Diagramm(1).Monat = -5 : h.Diagramm(26).JEinkommen = 777 : h.Billianz(2).Sonst = -99
        h.Jackpot = 321 : h.Statistik(7).SBesucher = 3
        ' Joins all checked values with "|" into one string, so a single comparison covers them,
        ' including the game date and player 2's name.
        Dim Zustand = Function(x As Hauptfenster) String.Join("|", x.SpielerDaten(1).Geld, x.SpielerDaten(1).Feld,
            x.SpielerDaten(1).Warnung, x.SpielerDaten(2).Gutschein, x.SpielerDaten(2).Name, x.Besitz(7).Besitzer, x.Besitz(10).Status,
            x.Diagramm(1).Monat, x.Diagramm(26).JEinkommen, x.Billianz(2).Sonst, x.Jackpot, x.Statistik(7).SBesucher, x.SpielDatum)
        Dim Vorher As String = Zustand(h)
        ' Während eines Wurfs wird das Beenden abgelehnt.
        h.Button1.Enabled = False
        ' Button6 is enabled explicitly so the click reaches its handler, leaving the disabled
        ' roll button as the only reason to refuse.
        h.Button6.Enabled = True
        h.Button6.PerformClick()
        Prüfe(h.Visible And Not File.Exists(DatenPfad("SaveGame.ini")), "abgelehnt")
        h.Button1.Enabled = True
        Dim Produkt As String = ""
        Antworte("AboutBox1", Sub(f)
                                  Produkt = AboutBox1.LabelProductName.Text
                                  f.DialogResult = DialogResult.OK
                              End Sub)
        h.Button6.PerformClick()
        ' The save goes to slot 1 because no save file remains from earlier tests.
        Prüfe(Gezeigt.Last(Function(s) s.StartsWith("MsgBox")).EndsWith("Spielstand gespeichert!" & vbCrLf & "Speicherplatz: 1"), "gespeichert")
        Gleich("ZeitGeld", Produkt, "Info-Fenster")
        Gleich("3", New IniDatei With {.Pfad = DatenPfad("Statistik.ini")}.WertLesen("Spiel1", "Besucher7", "", 9), "Statistik")
        ' After ending, the start window returns and lists exactly the one saved game.
        Prüfe(Startfenster.Visible And Startfenster.ListBox1.Items.Count = 1, "Spielstand in der Liste")
        Wähle(Startfenster.ListBox1, "#1 - ")
        Startfenster.Button2.PerformClick()
        Dim g As Hauptfenster = My.Forms.Hauptfenster
        Warte(Function() g.Reihe = 1)
        ' The loaded game must be a new window, not the ended one.
        Prüfe(g IsNot h And g.Visible, "geladen")
        Gleich(Vorher, Zustand(g), "Spielstand")
        ' Besitz(10).Status was set to 2 before saving, so the loaded window must show cover 10.
        Prüfe(g.Abdeckung(10).Visible, "die Abdeckung folgt dem gespeicherten Status")
    End Sub

End Class
