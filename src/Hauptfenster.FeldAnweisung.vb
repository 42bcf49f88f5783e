' Resolves what happens when the current player, SpielerDaten(Reihe), stands on a board field
' numbered 1 to 31, where the field number is also a day of the month in SpielDatum. The field's
' Besitz status picks one of three outcomes: a shop that can be bought or that charges rent, an
' event card drawn from an ini file, or a bank payout on a special field. Every money move updates
' the same shared state: the players' Geld, their Billianz and Diagramm entries, the Statistik
' counters and the Jackpot. Calendar bonuses for Friday the 13th, birthdays and today's date are
' applied next. The call normally ends by starting the month change or the next player's turn,
' though some card actions hand off to a timer or to NächsterSpieler early and return.
Partial Public Class Hauptfenster
    Inherits Form

    ''' <summary>
    ''' Human players are the numbers 1 to Spieler and get dialogs to decide; higher numbers, up to
    ''' Spieler + Gegner, decide by fixed rules or random numbers. The method calls itself for a
    ''' redrawn event card and then returns at once, so the end-of-turn step at the bottom runs only
    ''' once per turn.
    ''' </summary>
    Public Sub FeldAnweisung()
        ' analysiert den Inhalt des Spielfeldes
        Dim EPreis As Integer
        ' Fields outside 1 to 31, such as 0 or 32, skip all field handling and go straight to the
        ' end-of-turn check.
        If SpielerDaten(Reihe).Feld >= 1 And SpielerDaten(Reihe).Feld <= 31 Then
            ' Status 0 is a shop, 1 an event-card field and 2 a special field. The card actions
            ' "SO", "BF" and "IV" below change this status for a single field, so the same field
            ' can behave differently later in the month.
            Select Case Besitz(SpielerDaten(Reihe).Feld).Status
                Case 0  ' leerstehendes Geschäft
                    ' The title label uses the shop's colour as its background, with the text in
                    ' the colour FarbModul.FarbUmkehr returns for it.
                    GeschäftDialog.Label1.Text = Module1.Geschäftsname(SpielerDaten(Reihe).Feld)
                    GeschäftDialog.Label1.BackColor = Module1.Geschäftsfarbe(SpielerDaten(Reihe).Feld)
                    GeschäftDialog.Label1.ForeColor = FarbModul.FarbUmkehr(Module1.Geschäftsfarbe(SpielerDaten(Reihe).Feld))
                    ' The purchase price is always 100 € per field number, so field 12 costs 1200
                    ' €. The same formula is charged below when a shop is bought.
                    GeschäftDialog.Label4.Text = SpielerDaten(Reihe).Feld * 100 & " €"
                    ' This base income is computed for every shop, owned or not. The rent branch
                    ' further down reuses it for ZahlArt 1 and 2, and for ZahlArt 3 to 5 it
                    ' computes it again. A ZahlArt outside 1 to 5 leaves EPreis at 0.
                    Select Case Module1.ZahlArt(SpielerDaten(Reihe).Feld)
                        Case 1  ' Fixe Einnahmen -> Höhe der Einnahmen ermitteln
                            ' Fixed income is 20 € per field number. Example: field 7 gives 140 €.
                            EPreis = SpielerDaten(Reihe).Feld * 20
                        Case 2  ' Einnahmen nach Zufallszahl (Roll&Rent) -> Höhe der Einnahmen ermitteln
                            EPreis = SpielerDaten(Reihe).Feld * 20 / 3.5 * Module1.Zuschlag(SpielerDaten(Reihe).Feld)
                        Case 3  ' Verkehr 1 -> Höhe der Einnahmen ermitteln
                            ' Example: field 10 gives 200 / 3.7142857142857144, about 53.85,
                            ' stored as 54.
                            EPreis = SpielerDaten(Reihe).Feld * 20 / 3.7142857142857144
                        Case 4  ' Verkehr 2 -> Höhe der Einnahmen ermitteln
                            ' Example: field 10 gives 200 / 24.5, about 8.16, stored as 8.
                            EPreis = SpielerDaten(Reihe).Feld * 20 / 24.5
                        Case 5  ' Verkehr 3 -> Höhe der Einnahmen ermitteln
                            ' Example: field 10 gives 200 / 21, about 9.52, stored as 10.
                            EPreis = SpielerDaten(Reihe).Feld * 20 / 21
                    End Select
                    ' The income text holds the two-character placeholder "xx". The text before
                    ' it, the computed EPreis and the text after it are joined again, so "xx"
                    ' becomes, for example, "140".
                    Dim Ein As String = Module1.EinnahmenText(SpielerDaten(Reihe).Feld)
                    Dim Platz As Integer = InStr(Ein, "xx")
                    Ein = Mid(Ein, 1, Platz - 1) & EPreis & Mid(Ein, Platz + 2, Len(Ein))
                    GeschäftDialog.Label6.Text = Ein
                    ' The sentence is built from MonopolFarbe and MonopolFaktor for this field,
                    ' the same factor the rent branch multiplies by once MonopolBildung reports
                    ' the whole group owned.
                    Ein = "Wenn du alle Geschäfte der " & Module1.MonopolFarbe(SpielerDaten(Reihe).Feld) &
                          " Farbgruppe besitzt, so sind die Einkünkte " & Module1.MonopolFaktor(SpielerDaten(Reihe).Feld) &
                          "x so hoch."
                    GeschäftDialog.Label8.Text = Ein
                    ' This label shows ten times the field number in euros; for field 12 that is
                    ' 120 €.
                    GeschäftDialog.Label10.Text = SpielerDaten(Reihe).Feld * 10 & " €"
                    Dim Besitzer As Integer
                    ' An owner number of 0 means the bank still holds the shop; any other value is
                    ' the index into SpielerDaten of the owning player.
                    Besitzer = Besitz(SpielerDaten(Reihe).Feld).Besitzer
                    Select Case Besitzer
                        Case 0  ' kein Besitzer
                            ' For a shop with no owner, only Button2 and Cancel_Button are enabled
                            ' in the dialog, and only a Yes result makes the purchase.
                            GeschäftDialog.Label11.Text = "Möchten Sie dieses Geschäft von der Bank kaufen?"
                            GeschäftDialog.Text = "Ankunft auf ein leerstehendes Geschäft"
                            GeschäftDialog.OK_Button.Enabled = False
                            GeschäftDialog.Button1.Enabled = False
                            GeschäftDialog.Button2.Enabled = True
                            GeschäftDialog.Cancel_Button.Enabled = True
                            ' A human answers through the dialog. A computer player instead buys
                            ' when its money exceeds Feld * (100 + Inflation).
                            If Reihe <= Spieler Then
                                GeschäftDialog.ShowDialog()
                                If GeschäftDialog.DialogResult = DialogResult.Yes Then
                                    Besitz(SpielerDaten(Reihe).Feld).Besitzer = Reihe
                                    SpielerDaten(Reihe).Geld -= SpielerDaten(Reihe).Feld * 100
                                    ' Billianz is indexed at Reihe * 3 and Diagramm at Reihe * 13,
                                    ' so each player's entries sit at a fixed multiple of the
                                    ' player number. Player 2 uses Billianz(6) and Diagramm(26).
                                    Billianz(Reihe * 3).GKauf += SpielerDaten(Reihe).Feld * 100
                                    Diagramm(Reihe * 13).MAusgaben += SpielerDaten(Reihe).Feld * 100
                                    Diagramm(Reihe * 13).JAusgaben += SpielerDaten(Reihe).Feld * 100
                                End If
                            Else
                                ' The test includes Inflation, but the price paid is still Feld *
                                ' 100. Example: field 10 with Inflation 20 needs more than 1200 €
                                ' and then pays 1000 €, so at least Feld * Inflation remains
                                ' afterwards.
                                If SpielerDaten(Reihe).Geld > SpielerDaten(Reihe).Feld * (100 + Inflation) Then
                                    Besitz(SpielerDaten(Reihe).Feld).Besitzer = Reihe
                                    SpielerDaten(Reihe).Geld -= SpielerDaten(Reihe).Feld * 100
                                    Billianz(Reihe * 3).GKauf += SpielerDaten(Reihe).Feld * 100
                                    Diagramm(Reihe * 13).MAusgaben += SpielerDaten(Reihe).Feld * 100
                                    Diagramm(Reihe * 13).JAusgaben += SpielerDaten(Reihe).Feld * 100
                                End If
                            End If
                        ' Any nonzero owner lands here. Rent is charged only when the owner is
                        ' someone else; a player standing on their own shop gets nothing, and no
                        ' visit is counted.
                        Case Else
                            ' anderer Besitzer vorhanden -> Mieteinnahmen (wenn nicht der Spieler selbst Besitzer) 
                            If Besitz(SpielerDaten(Reihe).Feld).Besitzer <> Reihe Then
                                ' Each visit is counted twice, under a G and an S counter, both
                                ' for this field and for Statistik(0). Entry 0 therefore collects
                                ' the totals across all shops.
                                Statistik(SpielerDaten(Reihe).Feld).GBesucher += 1
                                Statistik(SpielerDaten(Reihe).Feld).SBesucher += 1
                                Statistik(0).GBesucher += 1
                                Statistik(0).SBesucher += 1
                                ' Rent uses the base computed above. The traffic types 3 to 5
                                ' recompute it, apply the monopoly factor and then let the
                                ' Auswürfeln dialog set the final amount through GPreis.
                                Select Case Module1.ZahlArt(SpielerDaten(Reihe).Feld)
                                    Case 1 ' Fixe Einnahmen -> Feld * 20, mit Monopol vervielfacht
                                        ' For fixed income, EPreis still holds Feld * 20 from the
                                        ' first Select. Example: field 7 with a factor of 2
                                        ' charges 280 €.
                                        If MonopolBildung(SpielerDaten(Reihe).Feld) Then
                                            EPreis *= Module1.MonopolFaktor(SpielerDaten(Reihe).Feld)
                                        End If
                                    Case 2 ' Roll&Rent -> Einnahmen multiplizieren 1-6x
                                        ' For ZahlArt 2, EPreis still holds the base set above,
                                        ' Feld * 20 / 3.5 * Zuschlag, and is multiplied here by
                                        ' the die roll. Example: field 7 with Zuschlag 1 gives a
                                        ' base of 40, and a roll of 4 makes 160 €.
                                        EPreis *= Gewürfelt
                                        If MonopolBildung(SpielerDaten(Reihe).Feld) Then
                                            EPreis *= Module1.MonopolFaktor(SpielerDaten(Reihe).Feld)
                                        End If
                                    Case 3 ' Verkehr 1
                                        EPreis = SpielerDaten(Reihe).Feld * 20 / 3.7142857142857144
                                        If MonopolBildung(SpielerDaten(Reihe).Feld) Then
                                            EPreis *= Module1.MonopolFaktor(SpielerDaten(Reihe).Feld)
                                        End If
                                        ' Auswürfeln gets the player, the base price, the human
                                        ' count and a target of 1, 2 or 3, matching the traffic
                                        ' type. Its GPreis replaces EPreis after it closes.
                                        Auswürfeln.Reihe = Reihe
                                        Auswürfeln.EPreis = EPreis
                                        Auswürfeln.Spieler = Spieler
                                        Auswürfeln.Ziel = 1
                                        Auswürfeln.ShowDialog()
                                        EPreis = Auswürfeln.GPreis
                                    Case 4 ' Verkehr 2
                                        EPreis = SpielerDaten(Reihe).Feld * 20 / 24.5
                                        If MonopolBildung(SpielerDaten(Reihe).Feld) Then
                                            EPreis *= Module1.MonopolFaktor(SpielerDaten(Reihe).Feld)
                                        End If
                                        Auswürfeln.Reihe = Reihe
                                        Auswürfeln.EPreis = EPreis
                                        Auswürfeln.Spieler = Spieler
                                        Auswürfeln.Ziel = 2
                                        Auswürfeln.ShowDialog()
                                        EPreis = Auswürfeln.GPreis
                                    Case 5 ' Verkehr 3
                                        EPreis = SpielerDaten(Reihe).Feld * 20 / 21
                                        If MonopolBildung(SpielerDaten(Reihe).Feld) Then
                                            EPreis *= Module1.MonopolFaktor(SpielerDaten(Reihe).Feld)
                                        End If
                                        Auswürfeln.Reihe = Reihe
                                        Auswürfeln.EPreis = EPreis
                                        Auswürfeln.Spieler = Spieler
                                        Auswürfeln.Ziel = 3
                                        Auswürfeln.ShowDialog()
                                        EPreis = Auswürfeln.GPreis
                                End Select
                                ' The payee is looked up through the field's owner number, the
                                ' same index that the money transfer below credits.
                                GeschäftDialog.Label11.Text = "Sie müssen " & EPreis & " € an " & SpielerDaten(Besitz(SpielerDaten(Reihe).Feld).Besitzer).Name & " zahlen."
                                If SpielerDaten(Reihe).Gutschein <> 0 Then
                                    GeschäftDialog.Label11.Text = GeschäftDialog.Label11.Text & " Möchten Sie Ihren Einkaufsgutschein einlösen?"
                                End If
                                GeschäftDialog.Text = "Ankunft auf ein offenes Geschäft"
                                GeschäftDialog.OK_Button.Enabled = True
                                GeschäftDialog.Button1.Enabled = False
                                ' Button2 is the voucher option and is offered only while the
                                ' player holds at least one Gutschein.
                                If SpielerDaten(Reihe).Gutschein <> 0 Then
                                    GeschäftDialog.Button2.Enabled = True
                                Else
                                    GeschäftDialog.Button2.Enabled = False
                                End If
                                GeschäftDialog.Cancel_Button.Enabled = False
                                ' Bezahlt is True when a voucher is used. In that case no rent
                                ' moves and one voucher is used up.
                                Dim Bezahlt As Boolean = False
                                If Reihe <= Spieler Then
                                    GeschäftDialog.ShowDialog()
                                    ' Only a Yes result from the dialog counts as using the
                                    ' voucher; any other result leads to paying the rent.
                                    If GeschäftDialog.DialogResult = DialogResult.Yes Then Bezahlt = True
                                Else
                                    ' A computer player uses a voucher only when the rent is above
                                    ' 960 €. Cheaper rent is paid, and the voucher is kept.
                                    If SpielerDaten(Reihe).Gutschein <> 0 Then
                                        If EPreis > 960 Then
                                            Bezahlt = True
                                        End If
                                    End If
                                End If
                                ' Rent goes from the visitor to the owner in one step. The shop's
                                ' profit counters, the visitor's EKauf and expenses, and the
                                ' owner's Einnahmen and income all rise by the same EPreis.
                                If Bezahlt = False Then
                                    Statistik(SpielerDaten(Reihe).Feld).GProfit += EPreis
                                    Statistik(SpielerDaten(Reihe).Feld).SProfit += EPreis
                                    SpielerDaten(Reihe).Geld -= EPreis
                                    Billianz(Reihe * 3).EKauf += EPreis
                                    Diagramm(Reihe * 13).MAusgaben += EPreis
                                    Diagramm(Reihe * 13).JAusgaben += EPreis
                                    SpielerDaten(Besitz(SpielerDaten(Reihe).Feld).Besitzer).Geld += EPreis
                                    Billianz(Besitz(SpielerDaten(Reihe).Feld).Besitzer * 3).Einnahmen += EPreis
                                    Diagramm(Besitz(SpielerDaten(Reihe).Feld).Besitzer * 13).MEinkommen += EPreis
                                    Diagramm(Besitz(SpielerDaten(Reihe).Feld).Besitzer * 13).JEinkommen += EPreis
                                Else
                                    ' With a voucher, only the voucher count changes; money,
                                    ' statistics and the owner's income stay as they were.
                                    SpielerDaten(Reihe).Gutschein -= 1
                                End If
                            End If
                    End Select
                Case 1 ' Ereigniskarte
                    ' Cards come from ereigniskarten.ini in the data folder next to the program.
                    ' Sections are named "Karte" plus a number from 1 to the Max value of section
                    ' "Karten".
                    ini.Pfad = My.Application.Info.DirectoryPath & "\data\" & "ereigniskarten.ini"
                    Dim Karten As Integer = Val(ini.WertLesen("Karten", "Max", "", 1024))
                    ' Each card is drawn at random, so the same card can come up again.
                    Dim ZufKarte As Integer = Allgemein.Zufallszahl(1, Karten)
                    Dim EText As String = ini.WertLesen("Karte" & ZufKarte, "Text", "", 1024)
                    ' The Aktion string holds a two-letter code followed by an optional number.
                    ' Example: "SP50" selects the "SP" action with an amount of 50, read by Val
                    ' from position 3 on.
                    Dim EAktion As String = ini.WertLesen("Karte" & ZufKarte, "Aktion", "", 1024)
                    EreigniskartenDialog.Label1.Text = EText
                    ' Only cards whose code starts with "JE" can be exchanged, so Button1 is
                    ' enabled just for them.
                    If Mid(EAktion, 1, 2) = "JE" Then
                        EreigniskartenDialog.Button1.Enabled = True
                    Else
                        EreigniskartenDialog.Button1.Enabled = False
                    End If
                    EreigniskartenDialog.Cancel_Button.Enabled = False
                    If Reihe <= Spieler Then
                        EreigniskartenDialog.ShowDialog()
                        ' Choosing the exchange runs this method again on the same field. Its
                        ' status is still 1, so a new card is drawn, and the inner call also
                        ' finishes the turn; that is why this call returns at once.
                        If EreigniskartenDialog.DialogResult = DialogResult.Yes Then
                            FeldAnweisung()
                            Exit Sub
                        End If
                    Else
                        ' A computer player exchanges a "JE" card when the current clock second is
                        ' even, which gives roughly even odds.
                        Dim Sekunde As Integer = Now.Second
                        If Mid(EAktion, 1, 2) = "JE" Then
                            If Sekunde Mod 2 = 0 Then
                                FeldAnweisung()
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Each code below reads its amount from the third character on. A negative
                    ' amount turns income into an expense, and the Diagramm bookkeeping then
                    ' records its absolute value on the other side.
                    Dim Aktion = Mid(EAktion, 1, 2)
                    Select Case Aktion
                        Case "SP"   ' Spendenaufruf (Spendenempfänger ist hier der Spieler selbst)
                            EPreis = Val(Mid(EAktion, 3, Len(EAktion)))
                            ' Every active player other than Reihe pays EPreis to Reihe. Example:
                            ' with 3 other active players and "SP50", Reihe gains 150 € and each
                            ' of them loses 50 €.
                            For z = 1 To (Spieler + Gegner)
                                If (SpielerDaten(z).Ausgeschieden = False) And (z <> Reihe) Then
                                    SpielerDaten(z).Geld = SpielerDaten(z).Geld - EPreis
                                    Billianz(z * 3).Sonst = Billianz(z * 3).Sonst - EPreis
                                    ' With a negative amount the money flows the other way, and
                                    ' the value is added as a positive number to income here and
                                    ' to expenses for Reihe. Example: -30 gives each other player
                                    ' +30 € of income.
                                    If EPreis > 0 Then
                                        Diagramm(z * 13).MAusgaben += EPreis
                                        Diagramm(z * 13).JAusgaben += EPreis
                                    Else
                                        Diagramm(z * 13).MEinkommen -= EPreis
                                        Diagramm(z * 13).JEinkommen -= EPreis
                                    End If
                                    SpielerDaten(Reihe).Geld = SpielerDaten(Reihe).Geld + EPreis
                                    Billianz(Reihe * 3).Sonst = Billianz(Reihe * 3).Sonst + EPreis
                                    If EPreis > 0 Then
                                        Diagramm(Reihe * 13).MEinkommen += EPreis
                                        Diagramm(Reihe * 13).JEinkommen += EPreis
                                    Else
                                        Diagramm(Reihe * 13).MAusgaben -= EPreis
                                        Diagramm(Reihe * 13).JAusgaben -= EPreis
                                    End If
                                End If
                            Next
                        Case "EK"   ' Einkommensteuer (Verrechnung mit Jackpot)
                            ' A positive amount comes from the bank. A negative one is paid by the
                            ' player into the Jackpot, because Jackpot -= EPreis raises it.
                            EPreis = Val(Mid(EAktion, 3, Len(EAktion)))
                            SpielerDaten(Reihe).Geld = SpielerDaten(Reihe).Geld + EPreis
                            Billianz(Reihe * 3).Sonst = Billianz(Reihe * 3).Sonst + EPreis
                            If EPreis > 0 Then
                                Diagramm(Reihe * 13).MEinkommen += EPreis
                                Diagramm(Reihe * 13).JEinkommen += EPreis
                            Else
                                Diagramm(Reihe * 13).MAusgaben -= EPreis
                                Diagramm(Reihe * 13).JAusgaben -= EPreis
                                Jackpot -= EPreis
                            End If
                        Case "CH"   ' Lotterie - 2. Platz
                            EPreis = Val(Mid(EAktion, 3, Len(EAktion)))
                            SpielerDaten(Reihe).Geld = SpielerDaten(Reihe).Geld + EPreis
                            Billianz(Reihe * 3).Sonst = Billianz(Reihe * 3).Sonst + EPreis
                            If EPreis > 0 Then
                                Diagramm(Reihe * 13).MEinkommen += EPreis
                                Diagramm(Reihe * 13).JEinkommen += EPreis
                            Else
                                Diagramm(Reihe * 13).MAusgaben -= EPreis
                                Diagramm(Reihe * 13).JAusgaben -= EPreis
                            End If
                            ' The owner of field 18 pays this prize if there is one. Otherwise it
                            ' comes out of the Jackpot, so with no owner an amount of 100 lowers
                            ' the Jackpot by 100.
                            If Besitz(18).Besitzer <> 0 Then
                                SpielerDaten(Besitz(18).Besitzer).Geld = SpielerDaten(Besitz(18).Besitzer).Geld - EPreis
                                Billianz(Besitz(18).Besitzer * 3).Sonst = Billianz(Besitz(18).Besitzer * 3).Sonst - EPreis
                                If EPreis > 0 Then
                                    Diagramm(Besitz(18).Besitzer * 13).MAusgaben += EPreis
                                    Diagramm(Besitz(18).Besitzer * 13).JAusgaben += EPreis
                                Else
                                    Diagramm(Besitz(18).Besitzer * 13).MEinkommen -= EPreis
                                    Diagramm(Besitz(18).Besitzer * 13).JEinkommen -= EPreis
                                End If
                            Else
                                Jackpot -= EPreis
                            End If
                        Case "JA"   ' Jackpot
                            ' The whole Jackpot goes to Reihe and is then reset to 0.
                            SpielerDaten(Reihe).Geld = SpielerDaten(Reihe).Geld + Jackpot
                            Billianz(Reihe * 3).Sonst = Billianz(Reihe * 3).Sonst + Jackpot
                            Diagramm(Reihe * 13).MEinkommen += Jackpot
                            Diagramm(Reihe * 13).JEinkommen += Jackpot
                            Jackpot = 0
                        Case "GE"   ' Geschenk
                            Dim AnzGesch As Integer = 0
                            ' The amount on the card is paid once per shop owned among fields 1 to
                            ' 31. Example: "GE20" with 3 shops gives 60 €.
                            For z = 1 To 31
                                If Besitz(z).Besitzer = Reihe Then
                                    AnzGesch += 1
                                End If
                            Next
                            EPreis = Val(Mid(EAktion, 3, Len(EAktion))) * AnzGesch
                            SpielerDaten(Reihe).Geld = SpielerDaten(Reihe).Geld + EPreis
                            Billianz(Reihe * 3).Sonst = Billianz(Reihe * 3).Sonst + EPreis
                            If EPreis > 0 Then
                                Diagramm(Reihe * 13).MEinkommen += EPreis
                                Diagramm(Reihe * 13).JEinkommen += EPreis
                            Else
                                Diagramm(Reihe * 13).MAusgaben -= EPreis
                                Diagramm(Reihe * 13).JAusgaben -= EPreis
                                Jackpot -= EPreis
                            End If
                        ' The player takes over another player's shop. The price is the highest
                        ' rent from the dice-based formulas plus the purchase price, and it goes
                        ' to the current owner.
                        Case "FÜ"   ' Lizenz für Geschäftsübernahme
                            Dim Geschäft As Integer
                            If Reihe <= Spieler Then
                                GeschäftWahl.ListBox1.Items.Clear()
                                ' Zu übernehmendes Geschäft wählen
                                For z = 1 To 31
                                    If Besitz(z).Besitzer <> 0 And Besitz(z).Besitzer <> Reihe Then
                                        ' Entries have the form "#12 - Name". The number is read
                                        ' back below from the characters between "#" and the first
                                        ' space.
                                        GeschäftWahl.ListBox1.Items.Add("#" & z & " - " & Geschäftsname(z))
                                    End If
                                Next z
                                GeschäftWahl.Label1.Text = "Welches Geschäft möchten Sie von einem Ihrer Mitspieler übernehmen?"
                                GeschäftWahl.ShowDialog()
                                ' Gewähltes Geschäft kann irgendeinem Spieler entnommen werden, welcher Folgend ermittelt wird
                                Geschäft = 0
                                If GeschäftWahl.DialogResult = DialogResult.OK Then
                                    ' For "#12 - Name" the first space is at position 4, so
                                    ' Mid(item, 2, 2) yields "12".
                                    Dim Leerzeichen As Integer = InStr(GeschäftWahl.ListBox1.SelectedItem, " ")
                                    If Leerzeichen <> 0 Then Geschäft = Val(Mid(GeschäftWahl.ListBox1.SelectedItem, 2, Leerzeichen - 2))
                                End If
                            Else
                                ' A computer player draws random fields until one belongs to
                                ' someone else, giving up after 255 tries. Geschäft 0 means no
                                ' takeover happens.
                                Dim Versuch As Integer = 0
                                Do
                                    Geschäft = Allgemein.Zufallszahl(1, 31)
                                    Versuch += 1
                                Loop Until (Besitz(Geschäft).Besitzer <> 0 And Besitz(Geschäft).Besitzer <> Reihe) Or Versuch = 255
                                If Versuch = 255 Then Geschäft = 0
                            End If
                            ' Und anschließend bezahlt werden
                            If Geschäft <> 0 Then
                                ' Each price uses the highest multiplier: 6 for the roll-based
                                ' types 2 and 4, 13 for type 3, and for type 5 the number of rolls
                                ' needed to get a 1. MonopolBildung is checked before the owner
                                ' changes.
                                Select Case Module1.ZahlArt(Geschäft)
                                    Case 1  ' Fixe Einnahmen -> Höhe der Einnahmen ermitteln
                                        ' Example: field 10 with no monopoly gives 200 €; adding
                                        ' 1000 € below makes the takeover cost 1200 €.
                                        EPreis = Geschäft * 20
                                        If MonopolBildung(Geschäft) Then
                                            EPreis *= Module1.MonopolFaktor(Geschäft)
                                        End If
                                    Case 2  ' Einnahmen nach Zufallszahl (Roll&Rent) -> Höhe der Einnahmen ermitteln
                                        EPreis = Geschäft * 20 / 3.5 * 6 * Module1.Zuschlag(Geschäft)
                                        If MonopolBildung(Geschäft) Then
                                            EPreis *= Module1.MonopolFaktor(Geschäft)
                                        End If
                                    Case 3  ' Verkehr 1 -> Höhe der Einnahmen ermitteln
                                        EPreis = Geschäft * 20 / 3.7142857142857144 * 13
                                        If MonopolBildung(Geschäft) Then
                                            EPreis *= Module1.MonopolFaktor(Geschäft)
                                        End If
                                    Case 4  ' Verkehr 2 -> Höhe der Einnahmen ermitteln
                                        EPreis = Geschäft * 20 / 24.5 * 6
                                        If MonopolBildung(Geschäft) Then
                                            EPreis *= Module1.MonopolFaktor(Geschäft)
                                        End If
                                    Case 5  ' Verkehr 3 -> Höhe der Einnahmen ermitteln
                                        ' Rolls of 1 to 6 are drawn until a 1 appears. Versuch
                                        ' counts the rolls, so three rolls on field 21 give 20 * 3
                                        ' = 60 €.
                                        Dim Versuch As Integer = 0
                                        Dim Augen As Integer
                                        Do
                                            Augen = Allgemein.Zufallszahl(1, 6)
                                            Versuch += 1
                                        Loop Until Augen = 1
                                        EPreis = Geschäft * 20 / 21 * Versuch
                                        If MonopolBildung(Geschäft) Then
                                            EPreis *= Module1.MonopolFaktor(Geschäft)
                                        End If
                                End Select
                                ' The purchase price of Geschäft * 100 is always added, so even a
                                ' zero rent leaves a positive price.
                                EPreis = EPreis + Geschäft * 100
                                SpielerDaten(Reihe).Geld = SpielerDaten(Reihe).Geld - EPreis
                                Billianz(Reihe * 3).Sonst = Billianz(Reihe * 3).Sonst - EPreis
                                Diagramm(Reihe * 13).MAusgaben += EPreis
                                Diagramm(Reihe * 13).JAusgaben += EPreis
                                SpielerDaten(Besitz(Geschäft).Besitzer).Geld = SpielerDaten(Besitz(Geschäft).Besitzer).Geld + EPreis
                                Billianz(Besitz(Geschäft).Besitzer * 3).Sonst = Billianz(Besitz(Geschäft).Besitzer * 3).Sonst + EPreis
                                Diagramm(Besitz(Geschäft).Besitzer * 13).MEinkommen = Diagramm(Besitz(Geschäft).Besitzer * 13).MEinkommen + EPreis
                                Diagramm(Besitz(Geschäft).Besitzer * 13).JEinkommen = Diagramm(Besitz(Geschäft).Besitzer * 13).JEinkommen + EPreis
                                ' Ownership moves last, after the old owner has been credited
                                ' through the same Besitz entry.
                                Besitz(Geschäft).Besitzer = Reihe
                            End If
                        Case "PR"   ' Spitzensparer geworden
                            ' The player pays 10 % of their wealth into the Jackpot. Wealth is the
                            ' purchase prices of all shops they own plus their Geld.
                            Dim Prozent As Integer = 0
                            For i = 1 To 31
                                If Besitz(i).Besitzer = Reihe Then
                                    Prozent += i * 100
                                End If
                            Next
                            Prozent += SpielerDaten(Reihe).Geld
                            ' Example: shops 5 and 10 (1500 €) plus 2000 € cash give 3500; a tenth
                            ' is 350 €, which is paid into the Jackpot.
                            Prozent = Prozent / 10
                            EPreis = Prozent
                            SpielerDaten(Reihe).Geld = SpielerDaten(Reihe).Geld - EPreis
                            Billianz(Reihe * 3).Sonst = Billianz(Reihe * 3).Sonst - EPreis
                            Diagramm(Reihe * 13).MAusgaben += EPreis
                            Diagramm(Reihe * 13).JAusgaben += EPreis
                            Jackpot += EPreis
                        Case "AR"   ' Dividende
                            EPreis = Val(Mid(EAktion, 3, Len(EAktion)))
                            SpielerDaten(Reihe).Geld = SpielerDaten(Reihe).Geld + EPreis
                            Billianz(Reihe * 3).Sonst = Billianz(Reihe * 3).Sonst + EPreis
                            If EPreis > 0 Then
                                Diagramm(Reihe * 13).MEinkommen += EPreis
                                Diagramm(Reihe * 13).JEinkommen += EPreis
                            Else
                                Diagramm(Reihe * 13).MAusgaben -= EPreis
                                Diagramm(Reihe * 13).JAusgaben -= EPreis
                            End If
                            ' As with "CH", but the payer is the owner of field 17, with the
                            ' Jackpot covering the amount when field 17 has no owner.
                            If Besitz(17).Besitzer <> 0 Then
                                SpielerDaten(Besitz(17).Besitzer).Geld = SpielerDaten(Besitz(17).Besitzer).Geld - EPreis
                                Billianz(Besitz(17).Besitzer * 3).Sonst = Billianz(Besitz(17).Besitzer * 3).Sonst - EPreis
                                If EPreis > 0 Then
                                    Diagramm(Besitz(17).Besitzer * 13).MAusgaben += EPreis
                                    Diagramm(Besitz(17).Besitzer * 13).JAusgaben += EPreis
                                Else
                                    Diagramm(Besitz(17).Besitzer * 13).MEinkommen -= EPreis
                                    Diagramm(Besitz(17).Besitzer * 13).JEinkommen -= EPreis
                                End If
                            Else
                                Jackpot -= EPreis
                            End If
                        Case "ZG"   ' Zug um 3 Felder zurück
                            ' The target field is three fields back but never below 0. Timer5 does
                            ' the move, and this call returns before the end-of-turn check.
                            BisFeld = SpielerDaten(Reihe).Feld - 3
                            If BisFeld < 0 Then BisFeld = 0
                            Timer5.Enabled = True
                            Exit Sub
                        Case "VG"   ' Etwas Bewegung um die nächste Verkaufsmöglichkeit zu erwischen
                            Dim Abbruch As Boolean = False
                            ' The search starts at the field after the current one and stops at
                            ' the first shop Reihe owns. If none is found the target is 32, past
                            ' the last field.
                            For i = SpielerDaten(Reihe).Feld + 1 To 31
                                If Besitz(i).Besitzer = Reihe Then
                                    Abbruch = True
                                    BisFeld = i
                                    Exit For
                                End If
                            Next
                            If Abbruch = False Then
                                BisFeld = 32
                            End If
                            ' Timer3 moves the piece to BisFeld, and this call returns without the
                            ' end-of-turn check.
                            Timer3.Enabled = True
                            Exit Sub
                        Case "FT"   ' Tausch des Standortes eines aktiven Mitspielers mit dem Spieler
                            Dim Platz1 As Integer = 0, Platz2 As Integer = 0
                            If Reihe <= Spieler Then
                                TauschDialog.ListBox1.Items.Clear()
                                TauschDialog.ListBox2.Items.Clear()
                                TauschDialog.Getauscht1 = False
                                TauschDialog.Getauscht2 = False
                                For o = 1 To (Spieler + Gegner)
                                    If SpielerDaten(o).Ausgeschieden = False Then
                                        ' Both lists show every active player as "#n - Name
                                        ' (colour)", so any two of them can be picked, the current
                                        ' player included.
                                        TauschDialog.ListBox1.Items.Add("#" & o & " - " & SpielerDaten(o).Name & " (" & Module1.SpielerFarbname(o) & ")")
                                        TauschDialog.ListBox2.Items.Add("#" & o & " - " & SpielerDaten(o).Name & " (" & Module1.SpielerFarbname(o) & ")")
                                    End If
                                Next
                                TauschDialog.ShowDialog()
                                If TauschDialog.Getauscht1 And TauschDialog.Getauscht2 Then
                                    ' Only the single character after "#" is read, so player
                                    ' numbers must be one digit. If either list was not confirmed,
                                    ' both places stay 0, and swapping entry 0 with itself changes
                                    ' nothing.
                                    Platz1 = Val(Mid(TauschDialog.ListBox1.SelectedItem, 2, 1))
                                    Platz2 = Val(Mid(TauschDialog.ListBox2.SelectedItem, 2, 1))
                                End If
                            Else
                                ' A computer player swaps two different random active players, who
                                ' need not include itself. Each loop repeats until it hits a
                                ' player who is still in the game.
                                Do
                                    Platz1 = Allgemein.Zufallszahl(1, (Spieler + Gegner))
                                Loop While (SpielerDaten(Platz1).Ausgeschieden = True)
                                Do
                                    Platz2 = Allgemein.Zufallszahl(1, (Spieler + Gegner))
                                Loop Until (SpielerDaten(Platz2).Ausgeschieden = False) And (Platz1 <> Platz2)
                            End If
                            ' Only the field numbers are swapped; money and ownership stay with
                            ' the players. FigurenAnzeigen then redraws the pieces.
                            Dim Tauschtemp As Integer = SpielerDaten(Platz1).Feld
                            SpielerDaten(Platz1).Feld = SpielerDaten(Platz2).Feld
                            SpielerDaten(Platz2).Feld = Tauschtemp
                            FigurenAnzeigen()
                        Case "NW"   ' Wende um einen Zug zurück
                            ' Reihe is lowered by one before NächsterSpieler is called, and the
                            ' method returns without the end-of-turn check.
                            Reihe -= 1
                            NächsterSpieler()
                            Exit Sub
                        Case "JE"   ' Gewinn einer anderen Lotterieart - Einzahlung auf ein mehrere Monate laufendes Sparbuch
                            EPreis = Val(Mid(EAktion, 3, Len(EAktion)))
                            SpielerDaten(Reihe).Geld = SpielerDaten(Reihe).Geld + EPreis
                            Billianz(Reihe * 3).Sonst = Billianz(Reihe * 3).Sonst + EPreis
                            If EPreis > 0 Then
                                Diagramm(Reihe * 13).MEinkommen += EPreis
                                Diagramm(Reihe * 13).JEinkommen += EPreis
                            Else
                                Diagramm(Reihe * 13).MAusgaben -= EPreis
                                Diagramm(Reihe * 13).JAusgaben -= EPreis
                                Jackpot -= EPreis
                            End If
                        Case "GS"   ' Einkaufsgutschein
                            ' The voucher counter is read by the rent branch above, where one
                            ' voucher replaces one rent payment.
                            SpielerDaten(Reihe).Gutschein += 1
                        Case "SO"   ' Zeitweiliger Sonntagsverkauf
                            ' SpielDatum is read as day.month.year: the month from characters 4
                            ' and 5, the year from characters 7 to 10. Mid(SpielDatum, 3, 8) is
                            ' the ".mm.yyyy" tail, so a two-digit day in front of it forms a date
                            ' in the same month.
                            Dim Monat As Integer = Val(Mid(SpielDatum, 4, 2))
                            Dim Jahr As Integer = Val(Mid(SpielDatum, 7, 4))
                            Dim Geschäft As Integer = 0
                            If Reihe <= Spieler Then
                                GeschäftWahl.ListBox1.Items.Clear()
                                Dim x As Date
                                Dim Wochentag As Integer
                                ' Fields are treated as days of the current month, so the loop
                                ' stops at its last day and higher fields are never offered.
                                For i = 1 To Kalfunk.TageImMonat(Monat, Jahr)
                                    x = Format(i, "0#") & Mid(SpielDatum, 3, 8)
                                    ' OLE Automation day 0 is a Saturday, so ToOADate Mod 7 gives
                                    ' 0 for Saturday, 1 for Sunday and 6 for Friday. Only Sunday
                                    ' fields owned by Reihe are listed.
                                    Wochentag = x.ToOADate Mod 7
                                    If Besitz(i).Besitzer = Reihe And Wochentag = 1 Then
                                        GeschäftWahl.ListBox1.Items.Add("#" & i & " - " & Geschäftsname(i))
                                    End If
                                Next
                                GeschäftWahl.Label1.Text = "Welches Geschäft möchten Sie sonntags öffnen?"
                                GeschäftWahl.ShowDialog()
                                ' Gewähltes Geschäft kann nur dem Spieler zugeschrieben werden
                                Geschäft = 0
                                If GeschäftWahl.DialogResult = DialogResult.OK Then
                                    Dim Leerzeichen As Integer = InStr(GeschäftWahl.ListBox1.SelectedItem, " ")
                                    If Leerzeichen <> 0 Then Geschäft = Val(Mid(GeschäftWahl.ListBox1.SelectedItem, 2, Leerzeichen - 2))
                                End If
                            Else
                                Dim x As Date
                                Dim Wochentag As Integer
                                Dim Versuch As Integer = 0
                                Do
                                    ' A computer player draws random days until one is an owned
                                    ' Sunday, giving up after 255 tries and then taking no action.
                                    Geschäft = Allgemein.Zufallszahl(1, Kalfunk.TageImMonat(Monat, Jahr))
                                    x = Format(Geschäft, "0#") & Mid(SpielDatum, 3, 8)
                                    Wochentag = x.ToOADate Mod 7
                                    Versuch += 1
                                Loop Until (Besitz(Geschäft).Besitzer = Reihe And Wochentag = 1) Or Versuch = 255
                                If Versuch = 255 Then Geschäft = 0
                            End If
                            If Geschäft <> 0 Then
                                ' The field's cover is hidden and its status set to 0, so it is
                                ' handled as a shop from now on.
                                Abdeckung(Geschäft).Visible = False
                                Besitz(Geschäft).Status = 0
                            End If
                        Case "BF"   ' Schließung eines eigenen Geschäftes
                            Dim Monat As Integer = Val(Mid(SpielDatum, 4, 2))
                            Dim Jahr As Integer = Val(Mid(SpielDatum, 7, 4))
                            Dim Geschäft As Integer = 0
                            If Reihe <= Spieler Then
                                GeschäftWahl.ListBox1.Items.Clear()
                                ' Only shops Reihe owns that are still open (Status 0) can be
                                ' chosen, and only among the days of the current month.
                                For i = 1 To Kalfunk.TageImMonat(Monat, Jahr)
                                    If Besitz(i).Besitzer = Reihe And Besitz(i).Status = 0 Then
                                        GeschäftWahl.ListBox1.Items.Add("#" & i & " - " & Geschäftsname(i))
                                    End If
                                Next
                                GeschäftWahl.Label1.Text = "Welches Geschäft soll geschlossen werden?"
                                GeschäftWahl.ShowDialog()
                                ' Gewähltes Geschäft kann nur dem Spieler zugeschrieben werden
                                Geschäft = 0
                                If GeschäftWahl.DialogResult = DialogResult.OK Then
                                    Dim Leerzeichen As Integer = InStr(GeschäftWahl.ListBox1.SelectedItem, " ")
                                    If Leerzeichen <> 0 Then Geschäft = Val(Mid(GeschäftWahl.ListBox1.SelectedItem, 2, Leerzeichen - 2))
                                End If
                            Else
                                Dim Versuch As Integer = 0
                                Do
                                    Geschäft = Allgemein.Zufallszahl(1, Kalfunk.TageImMonat(Monat, Jahr))
                                    Versuch += 1
                                Loop Until (Besitz(Geschäft).Besitzer = Reihe And Besitz(Geschäft).Status = 0) Or Versuch = 255
                                If Versuch = 255 Then Geschäft = 0
                            End If
                            If Geschäft <> 0 Then
                                Abdeckung(Geschäft).Image?.Dispose()
                                ' The old cover image is disposed before a new one is loaded from
                                ' the abdeckung folder, using the file name "ftag" plus the field
                                ' number with extension .emf.
                                Abdeckung(Geschäft).Image = Image.FromFile(My.Application.Info.DirectoryPath & "/abdeckung/" & "ftag" & Geschäft & ".emf")
                                Abdeckung(Geschäft).Visible = True
                                ' Status 2 makes the field a special field, so later visitors get
                                ' the 200 € bank payout instead of rent.
                                Besitz(Geschäft).Status = 2
                            End If
                        Case "IV"   ' Schließung eines eigenen Geschäftes
                            Dim Monat As Integer = Val(Mid(SpielDatum, 4, 2))
                            Dim Jahr As Integer = Val(Mid(SpielDatum, 7, 4))
                            Dim Geschäft As Integer = 0
                            If Reihe <= Spieler Then
                                GeschäftWahl.ListBox1.Items.Clear()
                                For i = 1 To Kalfunk.TageImMonat(Monat, Jahr)
                                    If Besitz(i).Besitzer = Reihe And Besitz(i).Status = 0 Then
                                        GeschäftWahl.ListBox1.Items.Add("#" & i & " - " & Geschäftsname(i))
                                    End If
                                Next
                                GeschäftWahl.Label1.Text = "Welches Geschäft soll geschlossen werden?"
                                GeschäftWahl.ShowDialog()
                                ' Gewähltes Geschäft kann nur dem Spieler zugeschrieben werden
                                Geschäft = 0
                                If GeschäftWahl.DialogResult = DialogResult.OK Then
                                    Dim Leerzeichen As Integer = InStr(GeschäftWahl.ListBox1.SelectedItem, " ")
                                    If Leerzeichen <> 0 Then Geschäft = Val(Mid(GeschäftWahl.ListBox1.SelectedItem, 2, Leerzeichen - 2))
                                End If
                            Else
                                Dim Versuch As Integer = 0
                                Do
                                    Geschäft = Allgemein.Zufallszahl(1, Kalfunk.TageImMonat(Monat, Jahr))
                                    Versuch += 1
                                Loop Until (Besitz(Geschäft).Besitzer = Reihe And Besitz(Geschäft).Status = 0) Or Versuch = 255
                                If Versuch = 255 Then Geschäft = 0
                            End If
                            If Geschäft <> 0 Then
                                Abdeckung(Geschäft).Image?.Dispose()
                                ' Same selection as "BF", but the cover image starts with "efeld".
                                Abdeckung(Geschäft).Image = Image.FromFile(My.Application.Info.DirectoryPath & "/abdeckung/" & "efeld" & Geschäft & ".emf")
                                Abdeckung(Geschäft).Visible = True
                                ' Status 1 turns the shop into an event-card field, so later
                                ' visitors draw a card here.
                                Besitz(Geschäft).Status = 1
                            End If
                    End Select
                Case 2   ' Sonderfelder - Standort weitet sich auf den bezeichneten Zahlenwert aus
                    ' The date is the current field number as a day in SpielDatum's month and
                    ' year, with Kalfunk.Versatz added to its OADate before the holiday lookup.
                    Dim x As Date = Format(SpielerDaten(Reihe).Feld, "0#") & Mid(SpielDatum, 3, 8)
                    Dim Feiertag As String = Kalfunk.Feiertag(x.ToOADate + Kalfunk.Versatz, "", "")
                    If Feiertag <> "" Then
                        ' A name starting with "#" is shown with that first character removed.
                        If Mid(Feiertag, 1, 1) = "#" Then  ' kein im Bundesland erkannter Feiertag -> "#" am Anfang entfernen
                            Feiertag = Mid(Feiertag, 2, Len(Feiertag))
                        End If
                    End If
                    ' Only humans see the message, but every player on a special field gets 200 €
                    ' from the bank.
                    If Reihe <= Spieler Then MsgBox("Zur Feier des Tages gibt es 200 € von der Bank.", MsgBoxStyle.OkOnly, Feiertag)
                    SpielerDaten(Reihe).Geld = SpielerDaten(Reihe).Geld + 200
                    Billianz(Reihe * 3).Sonst = Billianz(Reihe * 3).Sonst + 200
                    Diagramm(Reihe * 13).MEinkommen += 200
                    Diagramm(Reihe * 13).JEinkommen += 200
            End Select
            ' Überprüfung ob Standort Feiertag oder Tag der Arbeit ist
            ' (Standort überschreibt Monatsende)
            Dim AktMonat As Integer = Val(Mid(SpielDatum, 4, 2))
            Dim AktJahr As Integer = Val(Mid(SpielDatum, 7, 4))
            ' The calendar checks run only when the field number is a real day of the current
            ' month, so field 31 in a 30-day month gets none of them.
            If SpielerDaten(Reihe).Feld > 0 And SpielerDaten(Reihe).Feld <= Kalfunk.TageImMonat(AktMonat, AktJahr) Then
                Dim StandortDatum As Date = Format(SpielerDaten(Reihe).Feld, "0#") & Mid(SpielDatum, 3, 8)
                Dim StandortWochentag As Integer = StandortDatum.ToOADate Mod 7
                ' Field 13 with OADate Mod 7 equal to 6 is a Friday the 13th. The whole Jackpot is
                ' paid out and reset, on top of whatever the field itself did.
                If SpielerDaten(Reihe).Feld = 13 And StandortWochentag = 6 Then ' Freitag der 13.
                    ' The result of this message box is not read, so the jackpot is paid out
                    ' whichever button is pressed.
                    If Reihe <= Spieler Then MsgBox("Herzlichen Glückwunsch! Sie haben den Jackpot gewonnen.", MsgBoxStyle.OkCancel, "Freitag, der 13.")
                    SpielerDaten(Reihe).Geld = SpielerDaten(Reihe).Geld + Jackpot
                    Billianz(Reihe * 3).Sonst = Billianz(Reihe * 3).Sonst + Jackpot
                    Diagramm(Reihe * 13).MEinkommen += Jackpot
                    Diagramm(Reihe * 13).JEinkommen += Jackpot
                    Jackpot = 0
                End If
                ' Überprüfung ob Geburtstag zum Zeitpunkt des Spieles
                Dim Datum As String = Mid(StandortDatum, 1, 3) & " " & Kalfunk.MonatsName(AktMonat, AktJahr)
                ' Datum is the first three characters of StandortDatum's text form, then a space,
                ' then Kalfunk.MonatsName for the current month. It matches when the player's
                ' GDatum starts with exactly that text.
                If Mid(SpielerDaten(Reihe).GDatum, 1, Len(Datum)) = Datum Then  ' zeigt auf Geburtstag der Figur
                    If Reihe <= Spieler Then MsgBox("Herzlichen Glückwunsch! Sie haben Geburtstag und erhalten von jedem Mitspieler 500 €.", MsgBoxStyle.OkCancel, Datum)
                    ' Every other active player pays 500 €, so with 4 other active players the
                    ' birthday player gains 2000 €.
                    For w = 1 To (Spieler + Gegner)
                        If (SpielerDaten(w).Ausgeschieden = False) And (w <> Reihe) Then
                            SpielerDaten(w).Geld = SpielerDaten(w).Geld - 500
                            Billianz(w * 3).Sonst = Billianz(w * 3).Sonst - 500
                            Diagramm(w * 13).MAusgaben += 500
                            Diagramm(w * 13).JAusgaben += 500
                            SpielerDaten(Reihe).Geld = SpielerDaten(Reihe).Geld + 500
                            Billianz(Reihe * 3).Sonst = Billianz(Reihe * 3).Sonst + 500
                            Diagramm(Reihe * 13).MEinkommen += 500
                            Diagramm(Reihe * 13).JEinkommen += 500
                        End If
                    Next
                End If
                ' Überprüfung ob heutiger Tag zum Zeitpunkt des Spieles
                If StandortDatum = Now.Date Then
                    ' The bonus is paid only when the field's date in the game calendar equals the
                    ' computer's current date.
                    If Reihe <= Spieler Then MsgBox("Da heute der " & StandortDatum & " ist, erhalten Sie 10000 € von der Bank.", MsgBoxStyle.OkCancel, StandortDatum)
                    SpielerDaten(Reihe).Geld = SpielerDaten(Reihe).Geld + 10000
                    Billianz(Reihe * 3).Sonst = Billianz(Reihe * 3).Sonst + 10000
                    Diagramm(Reihe * 13).MEinkommen += 10000
                    Diagramm(Reihe * 13).JEinkommen += 10000
                End If
            End If
        End If
        ' Überprüfung ob eine weitere Runde gestartet werden kann (ein Spieler muss noch mitspielen können)
        Dim Ausgeschieden As Integer = 0
        ' A player counts as finished when their field is past 31 or when they are out of the
        ' game.
        For i = 1 To (Spieler + Gegner)
            If SpielerDaten(i).Feld > 31 Or SpielerDaten(i).Ausgeschieden = True Then
                Ausgeschieden += 1
            End If
        Next
        ' The month changes only when every player is finished; otherwise the next player takes a
        ' turn.
        If Ausgeschieden = (Spieler + Gegner) Then
            Monatswechsel()
        Else
            NächsterSpieler()
        End If
    End Sub

End Class
