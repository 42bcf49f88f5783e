' Runs the month-end bookkeeping and the end of the game, and also checks field groups and moves
' figures for the rest of the form. Monatswechsel pays each player 1000, charges upkeep for every
' owned field, and rolls each player's chart and balance histories forward. It then warns or
' eliminates indebted players. While two or more players remain it advances SpielDatum by one
' month, folds the monthly chart into the yearly one each January and passes control to
' NächsterSpieler; otherwise it calls Auswertung. Auswertung removes the save slot, ranks any
' remaining player into the highscore list in SaveGame.ini, shows HighScoreDialog and closes the
' form.
Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Save slot whose sections Auswertung deletes from SaveGame.ini and Statistik.ini; 0 means no
    ''' slot, and the deletion is skipped.
    ''' </summary>
    Public SpielstandNummer As Integer

    ''' <summary>
    ''' Chart history in blocks of 13 per player: player N uses indices (N-1)*13+1 to N*13, the last
    ''' one being the running month, and index 0 holds the blank values the running slot is reset
    ''' from.
    ''' </summary>
    Private Diagramm() As tDiagramm

    ''' <summary>
    ''' Receives the heading line from Ticker(1) when the game ends.
    ''' </summary>
    Private NeuerMonat As String
    ''' <summary>
    ''' Balance history in blocks of 3 per player: player N uses (N-1)*3+1 to N*3, with N*3 the
    ''' running month and index 0 the reset values.
    ''' </summary>
    Private Billianz() As tBillianz
    ''' <summary>
    ''' Per-field statistics indexed by field number 1 to 31; Monatswechsel lowers both profit
    ''' figures by the upkeep of each owned field.
    ''' </summary>
    Private Statistik() As tStatistikDaten
    Private ImSpiel As Boolean

    ''' <summary>
    ''' Stored as the Zeit value of a new highscore entry.
    ''' </summary>
    Private SpielZeit As Integer

    ''' <summary>
    ''' Display lines filled by Auswertung: 1 is the heading, 2 the top score, 3 the player's rank
    ''' and name, 4 the player's value.
    ''' </summary>
    Private Ticker() As String

    ''' <summary>
    ''' Timer5 drives step-by-step figure movement; Timer1 and Timer6 are started by Auswertung
    ''' before the highscore dialog opens.
    ''' </summary>
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Timer5 As Timer
    Friend WithEvents Timer6 As Timer

    ''' <summary>
    ''' Maps a field number from 1 to 31 to its group of two or three consecutive fields and returns
    ''' True when every field in the group has the same Besitzer value. Equal owners include 0, the
    ''' owner bankruptcy gives back to fields, so a group nobody owns also yields True. Numbers
    ''' outside 1 to 31 match no case and return False.
    ''' </summary>
    Public Function MonopolBildung(FeldNr As Integer) As Boolean
        'Stellt fest ob ein Monopol besteht.
        'Im Übergabeparameter wird die Feldnummer übergeben, zu der das Monopol gehört.
        Dim MonopolBesteht = False
        Select Case FeldNr
            Case 1, 2 'Erste und zweite Stadt
                If Besitz(1).Besitzer = Besitz(2).Besitzer Then MonopolBesteht = True
            Case 3, 4, 5 'Dritte, vierte und fünfte Stadt
                ' Two equality tests chain the three owners: 2, 2, 2 gives True, while 2, 2, 0
                ' gives False.
                If Besitz(3).Besitzer = Besitz(4).Besitzer And Besitz(4).Besitzer = Besitz(5).Besitzer Then MonopolBesteht = True
            Case 6, 7, 8 'Sechste, siebte und achte Stadt
                If Besitz(6).Besitzer = Besitz(7).Besitzer And Besitz(7).Besitzer = Besitz(8).Besitzer Then MonopolBesteht = True
            Case 9, 10 'Neunte und zehnte Stadt
                If Besitz(9).Besitzer = Besitz(10).Besitzer Then MonopolBesteht = True
            Case 11, 12, 13 'Elfte, zwölfte und dreizehnte Stadt
                If Besitz(11).Besitzer = Besitz(12).Besitzer And Besitz(12).Besitzer = Besitz(13).Besitzer Then MonopolBesteht = True
            Case 14, 15 'Vierzehnte und fünfzehnte Stadt
                If Besitz(14).Besitzer = Besitz(15).Besitzer Then MonopolBesteht = True
            Case 16, 17, 18 'Sechzehnte, siebzehnte und achtzehnte Stadt
                If Besitz(16).Besitzer = Besitz(17).Besitzer And Besitz(17).Besitzer = Besitz(18).Besitzer Then MonopolBesteht = True
            Case 19, 20 'Neunzehnte und zwanzigste Stadt
                If Besitz(19).Besitzer = Besitz(20).Besitzer Then MonopolBesteht = True
            Case 21, 22, 23 'Einundzwanzigste, zweiundzwanzigste und dreiundzwanzigste Stadt
                If Besitz(21).Besitzer = Besitz(22).Besitzer And Besitz(22).Besitzer = Besitz(23).Besitzer Then MonopolBesteht = True
            Case 24, 25 'Vierundzwanzigste und fünfundzwanzigste Stadt
                If Besitz(24).Besitzer = Besitz(25).Besitzer Then MonopolBesteht = True
            Case 26, 27, 28 'Sechsundzwanzigste, siebenundzwanzigste und achtundzwanzigste Stadt
                If Besitz(26).Besitzer = Besitz(27).Besitzer And Besitz(27).Besitzer = Besitz(28).Besitzer Then MonopolBesteht = True
            Case 29, 30, 31 'Neunundzwanzigste, dreißigste und einunddreißigste Stadt
                If Besitz(29).Besitzer = Besitz(30).Besitzer And Besitz(30).Besitzer = Besitz(31).Besitzer Then MonopolBesteht = True
        End Select
        Return MonopolBesteht

    End Function

    ''' <summary>
    ''' Steps the figure of player Reihe back one field per tick and redraws it. The only stop test
    ''' is exact equality with BisFeld, so BisFeld must lie below the starting field for the walk to
    ''' end and hand control to FeldAnweisung.
    ''' </summary>
    Private Sub Timer5_Tick(sender As Object, e As EventArgs)
        'Dieser Timer bewegt die Figur wenn ein Ereignis dies erfordert
        SpielerDaten(Reihe).Feld = SpielerDaten(Reihe).Feld - 1

        FigurenAnzeigen()

        If SpielerDaten(Reihe).Feld = BisFeld Then
            ' The timer is stopped before FeldAnweisung runs, so the field's action cannot be
            ' triggered again by a later tick.
            Timer5.Enabled = False
            FeldAnweisung()
        End If

    End Sub


    Sub Auswertung()
        Dim Punkte As Integer
        Dim Name As String
        Dim Datum As String
        Dim Platzierung As Boolean
        Dim Zeit As Integer

        Timer7.Enabled = False

        SpielerdatenAnzeigen()

        ' Reads the month from characters 4-5 and the year from characters 7-10 of the date's
        ' string form. This expects a two-digit day and a two-digit month, each followed by a
        ' separator, then a four-digit year.
        Dim SpielMonat As Integer = Val(Mid(SpielDatum, 4, 2))
        Dim SpielJahr As Integer = Val(Mid(SpielDatum, 7, 4))

        'Speicherstand, falls vorhanden löschen
        If SpielstandNummer <> 0 Then
            ' Both files keep the slot under the same section name, so after this the finished
            ' game can no longer be loaded from its slot.
            ini.Pfad = My.Application.Info.DirectoryPath & "\data\SaveGame.ini"
            ini.SektionLöschen("Spiel" & SpielstandNummer)

            ini.Pfad = My.Application.Info.DirectoryPath & "\data\Statistik.ini"
            ini.SektionLöschen("Spiel" & SpielstandNummer)

        End If
        ImSpiel = False
        Dim CursorPosition As Integer = 1
        Ticker(1) = TextUmsetzung("Highscore", 12)
        ini.Pfad = My.Application.Info.DirectoryPath & "\data\SaveGame.ini"
        ' A missing Max key reads as an empty string, which Val turns into 0, so the first
        ' finished game starts with an empty list.
        Dim HighMax As Integer = Val(ini.WertLesen("Highscore", "Max", "", 1024))
        ' Monatswechsel calls this once at most one player is left, so at most a single entry
        ' gets written.
        For N = 1 To Spieler + Gegner
            If Not SpielerDaten(N).Ausgeschieden Then 'Nur Leute, die nicht bereits ausgeschieden sind
                ' With an empty list the player becomes rank 1 and the only score. Otherwise the
                ' rank defaults to one place past the last entry until a better place is found.
                If HighMax = 0 Then
                    Ticker(2) = TextUmsetzung(SpielerWert(N) & " €", 12)
                    Ticker(3) = TextUmsetzung("1. " & SpielerDaten(N).Name, 12)
                    Ticker(4) = TextUmsetzung(SpielerWert(N) & " €", 12)
                Else
                    Ticker(3) = TextUmsetzung(HighMax + 1 & ". " & SpielerDaten(N).Name, 12)
                    Ticker(4) = TextUmsetzung(SpielerWert(N) & " €", 12)
                End If
                Platzierung = False
                ' Entries are ranked from 1 (best) downward, and the first entry the player
                ' strictly beats gives the new rank, so a tie stays behind the existing entry.
                ' Example: with scores 900, 500 and 200, a value of 600 beats entry 2, so it
                ' becomes entry 2 and the list grows to 4 entries.
                For I = 1 To HighMax
                    Punkte = Val(ini.WertLesen("Highscore", "Punkte" & I, "", 1024))
                    ' Ticker(2) shows the higher of the current best entry and the player's value;
                    ' in the example that is 900.
                    If I = 1 Then
                        ' Erste Spalte muss den aktuellen Wert einnehmen
                        If HighMax = 0 Then
                            Ticker(2) = TextUmsetzung(SpielerWert(N) & " €", 12)
                        Else
                            If SpielerWert(N) > Punkte Then
                                Ticker(2) = TextUmsetzung(SpielerWert(N) & " €", 12)
                            Else
                                Ticker(2) = TextUmsetzung(Punkte & " €", 12)
                            End If
                        End If
                    End If
                    If SpielerWert(N) > Punkte Then
                        Ticker(3) = TextUmsetzung(I & ". " & SpielerDaten(N).Name, 12)
                        Ticker(4) = TextUmsetzung(SpielerWert(N) & " €", 12)
                        ' Shifting from the bottom up moves entry H to H+1 before H is
                        ' overwritten. In the example entry 3 moves to 4, then entry 2 moves to 3,
                        ' which frees slot 2.
                        For H = HighMax To I Step -1
                            Name = ini.WertLesen("Highscore", "Name" & H, "", 1024)
                            Punkte = Val(ini.WertLesen("Highscore", "Punkte" & H, "", 1024))
                            Zeit = Val(ini.WertLesen("Highscore", "Zeit" & H, "", 1024))
                            Datum = ini.WertLesen("Highscore", "Datum" & H, "", 1024)
                            'Eintrag verschieben, zuerst die Punkte
                            ini.WertSchreiben("HighScore", "Punkte" & CStr(H + 1), CStr(Punkte))
                            ini.WertSchreiben("HighScore", "Name" & CStr(H + 1), Name)
                            ini.WertSchreiben("HighScore", "Zeit" & CStr(H + 1), CStr(Zeit))
                            ini.WertSchreiben("HighScore", "Datum" & CStr(H + 1), Datum)
                        Next
                        ini.WertSchreiben("HighScore", "Punkte" & CStr(I), SpielerWert(N))
                        ini.WertSchreiben("HighScore", "Name" & CStr(I), SpielerDaten(N).Name)
                        ini.WertSchreiben("HighScore", "Zeit" & CStr(I), SpielZeit)
                        ' The date text is what MonatsName returns for the game month, followed by
                        ' characters 9-10 of the date string, which are the last two digits of the
                        ' year.
                        ini.WertSchreiben("HighScore", "Datum" & CStr(I), MonatsName(SpielMonat, SpielJahr) & " " & Mid(SpielDatum, 9, 2))
                        Platzierung = True
                        ' Max is raised and written so the next game reads the enlarged list.
                        HighMax = HighMax + 1
                        ini.WertSchreiben("HighScore", "Max", CStr(HighMax))
                        Exit For
                    End If
                Next
                ' When no entry was beaten, which includes an empty list, the player is appended
                ' after the last entry. This Exit For leaves the player loop, whereas a placement
                ' above only leaves the inner loop.
                If Not Platzierung Then
                    ini.WertSchreiben("HighScore", "Punkte" & CStr(HighMax + 1), SpielerWert(N))
                    ini.WertSchreiben("HighScore", "Name" & CStr(HighMax + 1), SpielerDaten(N).Name)
                    ini.WertSchreiben("HighScore", "Zeit" & CStr(HighMax + 1), SpielZeit)
                    ini.WertSchreiben("HighScore", "Datum" & CStr(HighMax + 1), MonatsName(SpielMonat, SpielJahr) & " " & Mid(SpielDatum, 9, 2))
                    HighMax = HighMax + 1
                    ini.WertSchreiben("HighScore", "Max", CStr(HighMax))
                    Exit For
                End If
            End If
        Next

        ' Timer1 and Timer6 are started before the modal dialog so that they tick while it is
        ' open.
        NeuerMonat = Ticker(1)
        Timer1.Enabled = True
        Timer6.Enabled = True

        ' ShowDialog blocks until the dialog closes, and only then does Me.Close end the main
        ' window.
        HighScoreDialog.ShowDialog()
        Me.Close()

    End Sub

    Sub Monatswechsel()
        Dim SpielMonat As Integer = Val(Mid(SpielDatum, 4, 2))
        Dim SpielJahr As Integer = Val(Mid(SpielDatum, 7, 4))

        ' Geldausgabe bei Hauptfenster eintragen, Monatshöhe auslesen und vorerst eintragen
        Dim Monatsgeld As Long
        ' Each player gets 1000 booked to cash, to Sonst in the running balance slot and to both
        ' chart incomes.
        For N = 1 To Spieler + Gegner
            SpielerDaten(N).Geld = SpielerDaten(N).Geld + 1000
            SpielerDaten(N).Feld = SpielerDaten(N).Feld - 35
            Billianz(N * 3).Sonst = Billianz(N * 3).Sonst + 1000
            Diagramm(N * 13).MEinkommen = Diagramm(N * 13).MEinkommen + 1000
            Diagramm(N * 13).JEinkommen = Diagramm(N * 13).JEinkommen + 1000
            'Ausgabeanteil für Unterhalt ermitteln
            Monatsgeld = 0
            For I = 1 To 31 'Anzahl der Banken
                If Besitz(I).Besitzer = N Then
                    Monatsgeld = Monatsgeld + I * 100
                    Statistik(I).GProfit = Statistik(I).GProfit - I * 10
                    Statistik(I).SProfit = Statistik(I).SProfit - I * 10
                    SpielerDaten(N).Geld = SpielerDaten(N).Geld - I * 10
                    Billianz(N * 3).Unterhalt = Billianz(N * 3).Unterhalt + I * 10
                    Diagramm(N * 13).MAusgaben = Diagramm(N * 13).MAusgaben + I * 10
                    Diagramm(N * 13).JAusgaben = Diagramm(N * 13).JAusgaben + I * 10
                End If
            Next
            Monatsgeld = Monatsgeld + SpielerDaten(N).Geld
            Diagramm(N * 13).Monat = Monatsgeld
            Diagramm(N * 13).Jahr = Monatsgeld
            'Monatsdiagramm verschieben
            For I = 1 To 12
                Diagramm((N - 1) * 13 + I).MAusgaben = Diagramm((N - 1) * 13 + I + 1).MAusgaben
                Diagramm((N - 1) * 13 + I).MEinkommen = Diagramm((N - 1) * 13 + I + 1).MEinkommen
                Diagramm((N - 1) * 13 + I).Monat = Diagramm((N - 1) * 13 + I + 1).Monat
            Next
            Diagramm(N * 13).MAusgaben = Diagramm(0).MAusgaben
            Diagramm(N * 13).MEinkommen = Diagramm(0).MEinkommen
            Diagramm(N * 13).Monat = Diagramm(0).Monat
            ' Summe is computed before the shift so that it travels with its month. Example:
            ' Einnahmen 500, EKauf 200, GKauf 0, Sonst 1000 and Unterhalt 80 give 1220.
            Billianz(N * 3).Summe = Billianz(N * 3).Einnahmen - Billianz(N * 3).EKauf - Billianz(N * 3).GKauf + Billianz(N * 3).Sonst - Billianz(N * 3).Unterhalt
            ' The same rolling as for the chart, with three slots: slot 1 takes slot 2, slot 2
            ' takes the month just closed, and slot 3 starts again from Billianz(0).
            For I = 1 To 2
                Billianz((N - 1) * 3 + I).Einnahmen = Billianz((N - 1) * 3 + I + 1).Einnahmen
                Billianz((N - 1) * 3 + I).EKauf = Billianz((N - 1) * 3 + I + 1).EKauf
                Billianz((N - 1) * 3 + I).GKauf = Billianz((N - 1) * 3 + I + 1).GKauf
                Billianz((N - 1) * 3 + I).Sonst = Billianz((N - 1) * 3 + I + 1).Sonst
                Billianz((N - 1) * 3 + I).Summe = Billianz((N - 1) * 3 + I + 1).Summe
                Billianz((N - 1) * 3 + I).Unterhalt = Billianz((N - 1) * 3 + I + 1).Unterhalt
            Next
            Billianz(N * 3) = Billianz(0)
        Next
        SpielerdatenAnzeigen()

        'Kreditabfrage
        For N = 1 To Spieler + Gegner
            If SpielerDaten(N).Geld < 0 And SpielerDaten(N).Warnung And Not SpielerDaten(N).Ausgeschieden Then
                MsgBox(SpielerDaten(N).Name & " hat es nicht geschafft aus den Schulden herauszukommen. Er muss nun ausscheiden und seine Konkursmasse geht an die Bank zurück")
                SpielerDaten(N).Ausgeschieden = True
                ' Setting the owner to 0 frees every field of the eliminated player.
                For I = 1 To 31
                    'Alle Banken zur Bank zurückverkaufen
                    If Besitz(I).Besitzer = N Then
                        Besitz(I).Besitzer = 0
                    End If
                Next
            End If
            If SpielerDaten(N).Geld < 0 And Not SpielerDaten(N).Warnung Then
                '' Wenn die roten Zahlen erreicht wurden, ist Warnung erfolgt
                MsgBox(SpielerDaten(N).Name & " ist in den roten Zahlen. Er hat einen Monat Zeit, um aus den Schulden herauszukommen.")
                SpielerDaten(N).Warnung = True
            End If
            '' Wenn aus den roten Zahlen herausgekommen wird
            If SpielerDaten(N).Geld >= 0 And SpielerDaten(N).Warnung Then
                SpielerDaten(N).Warnung = False
            End If
        Next

        Dim RestSpieler = 0
        For N = 1 To Spieler + Gegner
            If Not SpielerDaten(N).Ausgeschieden Then RestSpieler = RestSpieler + 1
        Next
        ' With one player or none left, the game ends in Auswertung and the date is not advanced.
        If RestSpieler <= 1 Then
            Auswertung()
        Else
            ' Neuen Monat ausrechnen und eintragen
            SpielDatum = Date.FromOADate(SpielDatum.ToOADate + TageImMonat(SpielMonat, SpielJahr))
            SpielMonat = Val(Mid(SpielDatum, 4, 2))
            SpielJahr = Val(Mid(SpielDatum, 7, 4))
            ' In January the twelve monthly slots hold the last twelve closed months. Their sums
            ' replace the running yearly totals, then the yearly fields roll one slot and slot 13
            ' resets from Diagramm(0).
            If SpielMonat = 1 Then
                'Jahreswechsel ist erfolgt
                'Jahresdiagramm verschieben
                For N = 1 To Spieler + Gegner
                    Monatsgeld = 0
                    For I = 1 To 12
                        Monatsgeld = Monatsgeld + Diagramm((N - 1) * 13 + I).MAusgaben
                    Next
                    Diagramm(N * 13).JAusgaben = Monatsgeld
                    Monatsgeld = 0
                    For I = 1 To 12
                        Monatsgeld = Monatsgeld + Diagramm((N - 1) * 13 + I).MEinkommen
                    Next
                    Diagramm(N * 13).JEinkommen = Monatsgeld
                    For I = 1 To 12
                        Diagramm((N - 1) * 13 + I).JAusgaben = Diagramm((N - 1) * 13 + I + 1).JAusgaben
                        Diagramm((N - 1) * 13 + I).JEinkommen = Diagramm((N - 1) * 13 + I + 1).JEinkommen
                        Diagramm((N - 1) * 13 + I).Jahr = Diagramm((N - 1) * 13 + I + 1).Jahr
                    Next
                    Diagramm(N * 13).JAusgaben = Diagramm(0).JAusgaben
                    Diagramm(N * 13).JEinkommen = Diagramm(0).JEinkommen
                    Diagramm(N * 13).Jahr = Diagramm(0).Jahr
                Next
            End If
            ' Play passes on through NächsterSpieler only on this branch, where the game
            ' continues.
            DatumEinstellen()
            NächsterSpieler()

        End If


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Handeln()
    End Sub

End Class
