''' <summary>Die Dialoge des Spiels, für einen menschlichen Sitz vom Test beantwortet.</summary>
Partial Class Hauptfenster

    Shared Sub TestGeschäftKaufen()
        ' One human seat and one computer seat; the human starts with 5000 €, so buying field 10
        ' for 1000 € leaves 4000 €.
        Dim h As Hauptfenster = Spiel(1, 1)
        h.Monat(#3/1/2026#)
        Dim Karte As String = ""
        ' The handler copies the card's labels while the dialog is open and then answers Yes,
        ' which buys.
        Antworte("GeschäftDialog", Sub(f)
                                       Karte = String.Join("|", GeschäftDialog.Label1.Text, GeschäftDialog.Label4.Text, GeschäftDialog.Label6.Text, GeschäftDialog.Button2.Text)
                                       f.DialogResult = DialogResult.Yes
                                   End Sub)
        h.Landen(1, 10)
        Gleich("Optiker|1000 €|Miete: 200 €|Kaufen", Karte, "Geschäftskarte")
        Prüfe(h.Besitz(10).Besitzer = 1 And h.SpielerDaten(1).Geld = 4000, "gekauft")
        ' Billianz(3) is seat 1's current-month column and Diagramm(13) the last slot of seat 1's
        ' 13-entry block; both carry the 1000 €.
        Prüfe(h.Billianz(3).GKauf = 1000 And h.Diagramm(13).MAusgaben = 1000, "gebucht")
        ' Ein Computer kauft nur, solange er mehr als Feld × (100 + Inflation) hat.
        h.Timer2.Enabled = False
        ' With Inflation 20 the threshold on field 12 is 12 × (100 + 20) = 1440: 1200 € is too
        ' little, 1441 € is enough, and the price paid is 12 × 100 = 1200, leaving 241 €.
        h.Inflation = 20
        h.SpielerDaten(2).Geld = 1200
        h.Landen(2, 12)
        Gleich(0, h.Besitz(12).Besitzer, "zu wenig Geld")
        h.SpielerDaten(2).Geld = 1441
        h.Landen(2, 12)
        Prüfe(h.Besitz(12).Besitzer = 2 And h.SpielerDaten(2).Geld = 241, "Computer kauft")
    End Sub

    Shared Sub TestMieteUndGutschein()
        ' Two human seats; seat 2 gets 6, 7 and 8, the whole group 2, plus field 10 without its
        ' group partner 9.
        Dim h As Hauptfenster = Spiel(2, 0)
        h.Monat(#3/1/2026#)
        For Each Feld As Integer In {6, 7, 8, 10}
            h.Besitz(Feld).Besitzer = 2
        Next
        Dim Frage As String = ""
        Antworte("GeschäftDialog", Sub(f)
                                       Frage = GeschäftDialog.Label11.Text
                                       f.DialogResult = DialogResult.OK
                                   End Sub)
        h.Landen(1, 10)
        Gleich("Sie müssen 200 € an Bernd zahlen.", Frage, "feste Miete")
        ' The 200 € rent moves from seat 1 to seat 2: 5000 − 200 and 5000 + 200.
        Prüfe(h.SpielerDaten(1).Geld = 4800 And h.SpielerDaten(2).Geld = 5200, "bezahlt")
        Prüfe(h.Statistik(10).SBesucher = 1 And h.Statistik(10).SProfit = 200, "Statistik")
        ' Roll&Rent: Feld 7 bringt 40 € je Auge, mit der ganzen Farbgruppe doppelt.
        h.Gewürfelt = 4
        Antworte("GeschäftDialog", DialogResult.OK)
        h.Landen(1, 7)
        ' Field 7 is type 2 and below 16, so Zuschlag is 1: 40 € × 4 pips × MonopolFaktor 2 = 320
        ' €.
        Gleich(4800 - 320, h.SpielerDaten(1).Geld, "Roll&Rent mit Monopol")
        h.SpielerDaten(1).Gutschein = 1
        ' With a Gutschein the card's second button offers to redeem it; answering Yes leaves the
        ' money at 4480 € and uses the Gutschein up.
        Antworte("GeschäftDialog", Sub(f)
                                       Frage = GeschäftDialog.Button2.Text
                                       f.DialogResult = DialogResult.Yes
                                   End Sub)
        h.Landen(1, 10)
        Gleich("Gutschein einlösen", Frage, "Knopf")
        Prüfe(h.SpielerDaten(1).Geld = 4480 And h.SpielerDaten(1).Gutschein = 0, "Gutschein statt Miete")
        ' Mit der ganzen Farbgruppe (9 und 10) verdoppelt sich auch die feste Miete.
        h.Besitz(9).Besitzer = 2
        Antworte("GeschäftDialog", DialogResult.OK)
        h.Landen(1, 10)
        ' Group 3 is now complete, so the fixed 200 € becomes 200 × 2 = 400 €, leaving 4080 €.
        Gleich(4480 - 400, h.SpielerDaten(1).Geld, "feste Miete mit Monopol")
    End Sub

    Shared Sub TestVerkehrsmiete()
        ' Seats 1 and 2 are human and seat 3 a computer; seat 2 owns both transport fields used
        ' here.
        Dim h As Hauptfenster = Spiel(2, 1)
        h.Monat(#3/1/2026#)
        h.Besitz(14).Besitzer = 2 : h.Besitz(23).Besitzer = 2
        ' Feld 14, Verkehr 2: 11 € mal ein Würfel, geworfen vom Menschen
        Dim Preis As Integer
        ' Button1 throws in the Auswürfeln dialog, GPreis then holds the rent that results, and
        ' OK_Button closes it.
        Antworte("Auswürfeln", Sub(f)
                                   Auswürfeln.Button1.PerformClick()
                                   Preis = Auswürfeln.GPreis
                                   Auswürfeln.OK_Button.PerformClick()
                               End Sub)
        Antworte("GeschäftDialog", DialogResult.OK)
        h.Landen(1, 14)
        ' One die gives 1 to 6 pips, so 11 € per pip allows only multiples of 11 from 11 to 66.
        Prüfe(Preis Mod 11 = 0 And Preis >= 11 And Preis <= 66, "ein Würfel: " & Preis)
        Gleich(5000 - Preis, h.SpielerDaten(1).Geld, "bezahlt")
        ' Feld 23, Verkehr 3: 22 € je Wurf bis zur ersten Eins; für den Computer wirft und schließt der Dialog selbst.
        Antworte("Auswürfeln", Sub(f) Preis = 0)
        h.Landen(3, 23)
        ' The handler for the computer adds nothing of its own, so GPreis is read from the dialog
        ' afterwards and must be a positive multiple of 22.
        Prüfe(Auswürfeln.GPreis Mod 22 = 0 And Auswürfeln.GPreis > 0, "Würfe bis zur Eins")
        Gleich(5000 - Auswürfeln.GPreis, h.SpielerDaten(3).Geld, "Computer bezahlt")
        ' Only the human landing on 14 opened a GeschäftDialog; the computer landing on 23 opened
        ' none.
        Gleich(1, Gezeigt.FindAll(Function(s) s.StartsWith("GeschäftDialog")).Count, "Geschäftskarte nur für den Menschen")
    End Sub

    Shared Sub TestKarteMitWahl()
        Dim h As Hauptfenster = Spiel(2, 0)
        h.Monat(#3/1/2026#)
        ' Status 1 makes field 5 an event field, the value that Saturdays receive in
        ' TestDatumEinstellen.
        h.Besitz(5).Status = 1
        h.Besitz(10).Besitzer = 2 : h.Besitz(12).Besitzer = 1
        Dim Liste As String = ""
        ' Queues both answers for one landing: the event card is confirmed, then the choice list
        ' is captured in Liste and the entry matching Eintrag is selected.
        Dim Wahl = Sub(Eintrag As String)
                       Antworte("EreigniskartenDialog", DialogResult.OK)
                       Antworte("GeschäftWahl", Sub(f)
                                                    Liste = String.Join("|", GeschäftWahl.ListBox1.Items.Cast(Of String))
                                                    Wähle(GeschäftWahl.ListBox1, Eintrag)
                                                    f.DialogResult = DialogResult.OK
                                                End Sub)
                   End Sub
        Kartenstapel("FÜ")
        Wahl("#10 ")
        h.Landen(1, 5)
        Gleich("#10 - Optiker", Liste, "Geschäfte der Mitspieler")
        ' Seat 1 pays 1200 € to seat 2 for field 10: 5000 − 1200 = 3800 and 5000 + 1200 = 6200.
        Prüfe(h.Besitz(10).Besitzer = 1 And h.SpielerDaten(1).Geld = 3800 And h.SpielerDaten(2).Geld = 6200, "übernommen")
        Kartenstapel("BF")
        Wahl("#12 ")
        h.Landen(1, 5)
        ' This card lists seat 1's own open fields, which now include field 10 from the first card
        ' besides field 12.
        Gleich("#10 - Optiker|#12 - Schuhgeschäft", Liste, "eigene offene Geschäfte")
        ' A closed field carries Status 2 and gets a visible cover with an image.
        Prüfe(h.Besitz(12).Status = 2 And h.Abdeckung(12).Visible And h.Abdeckung(12).Image IsNot Nothing, "geschlossen")
    End Sub

    Shared Sub TestHandeln()
        Dim h As Hauptfenster = Spiel(1, 1)
        h.Besitz(10).Besitzer = 2
        Dim Leer As Boolean
        Antworte("HandelDialog", Sub(f)
                                     ' Checks that no side of the trade is preselected when the
                                     ' dialog opens; RadioButton1 with NumericUpDown1 offers
                                     ' money, and RadioButton5 with ListBox2 asks for a field of
                                     ' the partner.
                                     Leer = Not HandelDialog.RadioButton1.Checked And Not HandelDialog.RadioButton5.Checked
                                     HandelDialog.RadioButton1.Checked = True
                                     HandelDialog.NumericUpDown1.Value = 1000
                                     HandelDialog.RadioButton5.Checked = True
                                     Wähle(HandelDialog.ListBox2, "#10 ")
                                     f.DialogResult = DialogResult.OK
                                 End Sub)
        h.Button2.PerformClick()
        Prüfe(Leer And Gezeigt.Last().EndsWith("Bernd geht auf den Handel ein."), "angenommen")
        Prüfe(h.Besitz(10).Besitzer = 1 And h.SpielerDaten(1).Geld = 4000 And h.SpielerDaten(2).Geld = 6000, "gehandelt")
        Gleich(1, h.Inflation, "Inflation")
        Antworte("HandelDialog", Sub(f)
                                     Leer = Not HandelDialog.RadioButton1.Checked And Not HandelDialog.RadioButton5.Checked
                                     HandelDialog.RadioButton2.Checked = True
                                     Wähle(HandelDialog.ListBox1, "#10 ")
                                     HandelDialog.RadioButton6.Checked = True
                                     ' Cancel discards the selections, so owner, money and
                                     ' Inflation stay as the first trade left them.
                                     f.DialogResult = DialogResult.Cancel
                                 End Sub)
        h.Button2.PerformClick()
        Prüfe(Leer And h.Besitz(10).Besitzer = 1 And h.SpielerDaten(1).Geld = 4000 And h.Inflation = 1, "abgebrochen")
        ' Geld gegen Gutschein: Sonstiges bucht die Ausgabe beim Käufer, die Einnahme beim Verkäufer.
        h.SpielerDaten(2).Gutschein = 1
        Antworte("HandelDialog", Sub(f)
                                     HandelDialog.RadioButton1.Checked = True
                                     HandelDialog.NumericUpDown1.Value = 1000
                                     HandelDialog.RadioButton4.Checked = True
                                     f.DialogResult = DialogResult.OK
                                 End Sub)
        h.Button2.PerformClick()
        ' Billianz(3) and Billianz(6) are the current-month columns of seats 1 and 2 (N × 3), so
        ' the 1000 € appears once negative and once positive.
        Prüfe(h.SpielerDaten(1).Gutschein = 1 And h.Billianz(3).Sonst = -1000 And h.Billianz(6).Sonst = 1000, "Gutschein gekauft")
        ' Der Computer wägt auch ein Angebot des Menschen nach dem Wert der Geschäfte ab.
        h.Besitz(1).Besitzer = 1 : h.Besitz(20).Besitzer = 2 : h.SpielerDaten(2).Gutschein = 1
        ' Offers seat 1's field 1 through the Angebot button and asks for field 20 through the
        ' Wunsch button, with 1000 € in NumericUpDown2, then opens the trade with Button2.
        Dim Biete = Sub(Angebot As RadioButton, Wunsch As RadioButton)
                        Antworte("HandelDialog", Sub(f)
                                                     Angebot.Checked = True
                                                     Wähle(HandelDialog.ListBox1, "#1 ")
                                                     Wunsch.Checked = True
                                                     Wähle(HandelDialog.ListBox2, "#20 ")
                                                     HandelDialog.NumericUpDown2.Value = 1000
                                                     f.DialogResult = DialogResult.OK
                                                 End Sub)
                        h.Button2.PerformClick()
                    End Sub
        Biete(HandelDialog.RadioButton2, HandelDialog.RadioButton5)
        ' The computer keeps field 20, and its reply names the most it would give.
        Prüfe(h.Besitz(20).Besitzer = 2 And Gezeigt.Last().EndsWith("maximal 102 € abgeben."), "Kiosk gegen Elektromarkt abgelehnt")
        Biete(HandelDialog.RadioButton2, HandelDialog.RadioButton4)
        Prüfe(h.SpielerDaten(2).Gutschein = 1 And h.Besitz(1).Besitzer = 1, "Kiosk gegen Gutschein abgelehnt")
        ' Ein Computer in den Schulden kauft keinen Gutschein, den er nicht bezahlen kann.
        h.SpielerDaten(2).Geld = -100
        ' At −100 € the computer seat turns down the Gutschein offered with RadioButton3, so its
        ' money and seat 1's Gutschein stay unchanged.
        Biete(HandelDialog.RadioButton3, HandelDialog.RadioButton6)
        Prüfe(h.SpielerDaten(2).Geld = -100 And h.SpielerDaten(1).Gutschein = 1, "Gutschein an Schuldner abgelehnt")
    End Sub

    Shared Sub TestVerkaufen()
        Dim h As Hauptfenster = Spiel(2, 0)
        h.Besitz(12).Besitzer = 1
        Antworte("GeschäftWahl", Sub(f)
                                     Wähle(GeschäftWahl.ListBox1, "#12 ")
                                     f.DialogResult = DialogResult.OK
                                 End Sub)
        h.Button3.PerformClick()
        ' Field 12 sells back for 600 €, half the 1200 € a computer paid for it in
        ' TestGeschäftKaufen, booked as −600 in seat 1's current-month GKauf.
        Prüfe(h.Besitz(12).Besitzer = 0 And h.SpielerDaten(1).Geld = 5600 And h.Billianz(3).GKauf = -600, "an die Bank verkauft")
    End Sub

    Shared Sub TestFinanzen()
        Dim h As Hauptfenster = Spiel(2, 0)
        h.SpielDatum = #3/1/2026#
        ' Column 1 nets 2000 − 500 − 300 + 100 − 400 = 900 €, shown green; column 2 is untouched
        ' and shows 0 € in gold; column 3 nets 12500 − 20000 = −7500 €, shown red.
        With h.Billianz(1)
            .GKauf = 500 : .Einnahmen = 2000 : .EKauf = 300 : .Unterhalt = 400 : .Sonst = 100
        End With
        h.Billianz(3).Einnahmen = 12500 : h.Billianz(3).GKauf = 20000
        Dim Blatt As String = ""
        Antworte("FinanzDialog", Sub(f)
                                     For Each n As Integer In {25, 26, 27, 7, 8, 12, 18, 20, 24}
                                         Dim l As Label = f.Controls("Label" & n)
                                         Blatt &= l.Text & If(n < 25, "/" & l.ForeColor.Name, "") & "|"
                                     Next
                                     f.DialogResult = DialogResult.OK
                                 End Sub)
        h.Button7.PerformClick()
        ' With SpielDatum in March the three columns are January to March; 12500 appears as 12,5 T
        ' €, and the 500 € purchase appears negated.
        Gleich("Januar|Februar|März|-500 €/Red|2000 €/Black|900 €/Green|0 €/Gold|12,5 T €/Black|-7500 €/Red|", Blatt, "Bilanz")
    End Sub

    Shared Sub TestDiagramm()
        Dim h As Hauptfenster = Spiel(2, 0)
        ' Reihe 2 is seat 2, which ComboBox1 shows preselected at its zero-based index 1.
        h.Reihe = 2
        h.SpielerDaten(2).Geld = 3000 : h.Besitz(5).Besitzer = 2
        h.Diagramm(20).MAusgaben = 444
        Dim Sitz As Integer
        Antworte("DiagrammDialog", Sub(f)
                                       Sitz = DiagrammDialog.ComboBox1.SelectedIndex
                                       f.DialogResult = DialogResult.OK
                                   End Sub)
        h.Button4.PerformClick()
        Gleich(1, Sitz, "der Spieler am Zug")
        ' Slot 26 is the last of seat 2's block; 3500 is the 3000 € cash plus field 5 valued at 5
        ' × 100.
        Prüfe(DiagrammDialog.Monat(26) = 3500 And DiagrammDialog.Jahr(26) = 3500, "Wert heute")
        Prüfe(DiagrammDialog.MAusgaben(20) = 444 And DiagrammDialog.SpielerName(2) = "Bernd", "Werte des Spielers")
    End Sub

    Shared Sub TestStatistik()
        ' Five earlier visits to field 10 are stored before the game starts, so the total column
        ' reads 6 after one landing.
        Dim ini As New IniDatei With {.Pfad = DatenPfad("Statistik.ini")}
        ini.WertSchreiben("Geschäft10", "GesamtBesucher", "5")
        Dim h As Hauptfenster = Spiel(2, 0)
        h.Monat(#3/1/2026#)
        h.Besitz(10).Besitzer = 2
        Antworte("GeschäftDialog", DialogResult.OK)
        h.Landen(1, 10)
        Dim Zeilen As New List(Of String)
        Antworte("StatistikDialog", Sub(f)
                                        For Each i As Integer In {0, 10}
                                            Zeilen.Add(String.Join("|", StatistikDialog.ListView1.Items(i).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
                                        Next
                                        f.DialogResult = DialogResult.OK
                                    End Sub)
        h.Reihe = 1
        h.Button5.PerformClick()
        ' The sum row shows 0 € in both profit columns, while row 10 shows the 200 € rent in both.
        Gleich("|Alle Geschäfte||1|0 €|6|0 €", Zeilen(0), "Summe")
        Gleich("10|Optiker|Bernd|1|200 €|6|200 €", Zeilen(1), "Geschäft 10")
    End Sub

End Class
