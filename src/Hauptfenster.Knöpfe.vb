' Holds the main game window's button handlers and helpers: selling a shop, a three-month finance
' view, charts, statistics, a player's worth, a cycling ticker text and a guarded close. All of
' them work on arrays shared by the class and on the current player number Reihe. Besitz is
' indexed by shop number 1 to 31 and holds each shop's owner. Billianz keeps three entries per
' player and Diagramm thirteen. Players numbered up to Spieler choose through dialogs, while
' higher numbers choose at random. Before each ShowDialog the handlers copy the values into the
' dialog form's fields, so the dialog shows the state as it was when it opened.
Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sells one shop of the current player back to the bank. A player numbered up to Spieler picks
    ''' from a list of owned shops. Any other player sells a random owned shop, but only when money
    ''' has run out and the warning flag is set. A sale frees the shop, pays the player and books
    ''' the amount in Billianz and Diagramm, and the player display is refreshed at the end.
    ''' </summary>
    Public Sub Verkaufen()
        Dim Geschäft As Integer
        Dim Leerzeichen As Integer
        Dim Versuch As Integer
        If Reihe <= Spieler Then
            GeschäftWahl.ListBox1.Items.Clear()
            For i As Integer = 1 To 31
                If Besitz(i).Besitzer = Reihe Then
                    ' Each list item starts with "#" and the shop number and is followed by a
                    ' space, so the number can be read back from the chosen text.
                    GeschäftWahl.ListBox1.Items.Add("#" & CStr(i) & " - " & Geschäftsname(i))
                End If
            Next i
            GeschäftWahl.Label1.Text = "Welches Geschäft soll verkauft werden?"
            GeschäftWahl.ShowDialog()
            Geschäft = 0
            If GeschäftWahl.DialogResult = DialogResult.OK Then
                ' For an item "#12 - name" the first space is at position 4, so Mid takes 4 - 2 =
                ' 2 characters from position 2 and gives "12". With no selection InStr returns 0,
                ' and Geschäft stays 0.
                Leerzeichen = InStr(GeschäftWahl.ListBox1.SelectedItem, " ")
                If Leerzeichen <> 0 Then
                    Geschäft = Val(Mid(GeschäftWahl.ListBox1.SelectedItem, 2, Leerzeichen - 2))
                End If
            End If
        Else
            ' The automatic sale only goes ahead when money is 0 or less and the warning flag is
            ' set. This Exit Sub also skips the display refresh at the end.
            If SpielerDaten(Reihe).Geld > 0 Or SpielerDaten(Reihe).Warnung = False Then Exit Sub
            Versuch = 0
            ' Draws random shop numbers until one belongs to the player, stopping after 255 tries.
            ' A player who owns shops can therefore, by chance, end up selling nothing.
            Do
                Geschäft = Zufallszahl(1, 31)
                Versuch += 1
            Loop Until Besitz(Geschäft).Besitzer = Reihe Or Versuch = 255
            If Versuch = 255 Then Geschäft = 0
        End If
        ' Geschäft is 0 when nothing was chosen or found, and any other number counts as True.
        If Geschäft Then
            Besitz(Geschäft).Besitzer = 0
            ' The bank pays half the shop's value, its number times 50; shop 12 brings 600.
            SpielerDaten(Reihe).Geld = SpielerDaten(Reihe).Geld + Geschäft * 50
            ' Reihe * 3 is the last of the player's three Billianz entries, and Reihe * 13 the
            ' last of the thirteen Diagramm entries; for player 2 these are 6 and 26. GKauf is
            ' shown negated in the finance view, so lowering it makes the sale appear as a
            ' positive amount.
            Billianz(Reihe * 3).GKauf -= Geschäft * 50
            Diagramm(Reihe * 13).MEinkommen += Geschäft * 50
            Diagramm(Reihe * 13).JEinkommen += Geschäft * 50
        End If
        SpielerdatenAnzeigen()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs)
        Verkaufen()
    End Sub
    Private Sub Button7_Click(sender As Object, e As EventArgs)
        Dim Monat As Integer
        Dim Jahr As Integer
        ' SpielDatum is read by fixed positions: month at characters 4 and 5, year at 7 to 10. The
        ' view starts two months back, so month 1 gives -1, which wraps to 11 of the previous
        ' year.
        Monat = (Val(Mid(SpielDatum, 4, 2)) - 2)
        Jahr = Val(Mid(SpielDatum, 7, 4))
        If Monat < 1 Then
            Monat += 12
            Jahr -= 1
        End If
        ' Builds three columns, oldest month first, from the player's Billianz entries (Reihe - 1)
        ' * 3 + i; player 2 uses 4, 5 and 6. Summe = -GKauf + Einnahmen - EKauf - Unterhalt +
        ' Sonst, so 500, 2000, 800, 300 and 0 give 400.
        For i As Integer = 1 To 3
            Billianz((Reihe - 1) * 3 + i).Summe = Billianz((Reihe - 1) * 3 + i).GKauf * -1 _
                + Billianz((Reihe - 1) * 3 + i).Einnahmen - Billianz((Reihe - 1) * 3 + i).EKauf _
                - Billianz((Reihe - 1) * 3 + i).Unterhalt + Billianz((Reihe - 1) * 3 + i).Sonst
            ' The three cases differ only in their labels. GKauf, EKauf and Unterhalt are shown
            ' negated, and each value turns red when its shown amount is negative and black
            ' otherwise.
            Select Case i
                Case 1
                    FinanzDialog.Label25.Text = MonatsName(Monat, Jahr)
                    FinanzDialog.Label7.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).GKauf * -1) & " €"
                    FinanzDialog.Label8.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).Einnahmen) & " €"
                    FinanzDialog.Label9.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).EKauf * -1) & " €"
                    FinanzDialog.Label10.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).Unterhalt * -1) & " €"
                    FinanzDialog.Label11.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).Sonst) & " €"
                    FinanzDialog.Label12.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).Summe) & " €"
                    If Billianz((Reihe - 1) * 3 + i).GKauf * -1 < 0 Then
                        FinanzDialog.Label7.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label7.ForeColor = Color.Black
                    End If
                    If Billianz((Reihe - 1) * 3 + i).Einnahmen < 0 Then
                        FinanzDialog.Label8.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label8.ForeColor = Color.Black
                    End If
                    If Billianz((Reihe - 1) * 3 + i).EKauf * -1 < 0 Then
                        FinanzDialog.Label9.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label9.ForeColor = Color.Black
                    End If
                    If Billianz((Reihe - 1) * 3 + i).Unterhalt * -1 < 0 Then
                        FinanzDialog.Label10.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label10.ForeColor = Color.Black
                    End If
                    If Billianz((Reihe - 1) * 3 + i).Sonst < 0 Then
                        FinanzDialog.Label11.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label11.ForeColor = Color.Black
                    End If
                    If Billianz((Reihe - 1) * 3 + i).Summe < 0 Then
                        FinanzDialog.Label12.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label12.ForeColor = Color.Green
                    End If
                    ' This check runs after the red or green choice, so a Summe of exactly 0 ends
                    ' up gold instead of green.
                    If Billianz((Reihe - 1) * 3 + i).Summe = 0 Then
                        FinanzDialog.Label12.ForeColor = Color.Gold
                    End If
                Case 2
                    FinanzDialog.Label26.Text = MonatsName(Monat, Jahr)
                    FinanzDialog.Label13.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).GKauf * -1) & " €"
                    FinanzDialog.Label14.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).Einnahmen) & " €"
                    FinanzDialog.Label15.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).EKauf * -1) & " €"
                    FinanzDialog.Label16.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).Unterhalt * -1) & " €"
                    FinanzDialog.Label17.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).Sonst) & " €"
                    FinanzDialog.Label18.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).Summe) & " €"
                    If Billianz((Reihe - 1) * 3 + i).GKauf * -1 < 0 Then
                        FinanzDialog.Label13.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label13.ForeColor = Color.Black
                    End If
                    If Billianz((Reihe - 1) * 3 + i).Einnahmen < 0 Then
                        FinanzDialog.Label14.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label14.ForeColor = Color.Black
                    End If
                    If Billianz((Reihe - 1) * 3 + i).EKauf * -1 < 0 Then
                        FinanzDialog.Label15.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label15.ForeColor = Color.Black
                    End If
                    If Billianz((Reihe - 1) * 3 + i).Unterhalt * -1 < 0 Then
                        FinanzDialog.Label16.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label16.ForeColor = Color.Black
                    End If
                    If Billianz((Reihe - 1) * 3 + i).Sonst < 0 Then
                        FinanzDialog.Label17.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label17.ForeColor = Color.Black
                    End If
                    If Billianz((Reihe - 1) * 3 + i).Summe < 0 Then
                        FinanzDialog.Label18.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label18.ForeColor = Color.Green
                    End If
                    If Billianz((Reihe - 1) * 3 + i).Summe = 0 Then
                        FinanzDialog.Label18.ForeColor = Color.Gold
                    End If
                Case 3
                    FinanzDialog.Label27.Text = MonatsName(Monat, Jahr)
                    FinanzDialog.Label19.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).GKauf * -1) & " €"
                    FinanzDialog.Label20.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).Einnahmen) & " €"
                    FinanzDialog.Label21.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).EKauf * -1) & " €"
                    FinanzDialog.Label22.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).Unterhalt * -1) & " €"
                    FinanzDialog.Label23.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).Sonst) & " €"
                    FinanzDialog.Label24.Text = ZahlKürzel(Billianz((Reihe - 1) * 3 + i).Summe) & " €"
                    If Billianz((Reihe - 1) * 3 + i).GKauf * -1 < 0 Then
                        FinanzDialog.Label19.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label19.ForeColor = Color.Black
                    End If
                    If Billianz((Reihe - 1) * 3 + i).Einnahmen < 0 Then
                        FinanzDialog.Label20.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label20.ForeColor = Color.Black
                    End If
                    If Billianz((Reihe - 1) * 3 + i).EKauf * -1 < 0 Then
                        FinanzDialog.Label21.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label21.ForeColor = Color.Black
                    End If
                    If Billianz((Reihe - 1) * 3 + i).Unterhalt * -1 < 0 Then
                        FinanzDialog.Label22.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label22.ForeColor = Color.Black
                    End If
                    If Billianz((Reihe - 1) * 3 + i).Sonst < 0 Then
                        FinanzDialog.Label23.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label23.ForeColor = Color.Black
                    End If
                    If Billianz((Reihe - 1) * 3 + i).Summe < 0 Then
                        FinanzDialog.Label24.ForeColor = Color.Red
                    Else
                        FinanzDialog.Label24.ForeColor = Color.Green
                    End If
                    If Billianz((Reihe - 1) * 3 + i).Summe = 0 Then
                        FinanzDialog.Label24.ForeColor = Color.Gold
                    End If
            End Select
            ' Moves to the next column's month, wrapping 13 to 1 of the next year.
            Monat += 1
            If Monat = 13 Then
                Monat = 1
                Jahr += 1
            End If
        Next i
        FinanzDialog.ShowDialog()
    End Sub
    ''' <summary>
    ''' Before opening the chart, writes each player's current worth into Monat and Jahr of that
    ''' player's last Diagramm entry. Worth is the same as in SpielerWert: money plus the shop
    ''' number times 100 for each owned shop.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs)
        Dim Geld As Integer
        For i As Integer = 1 To Spieler + Gegner
            Geld = 0
            For j As Integer = 1 To 31
                If Besitz(j).Besitzer = i Then Geld += j * 100
            Next j
            Geld += SpielerDaten(i).Geld
            Diagramm(i * 13).Monat = Geld
            Diagramm(i * 13).Jahr = Geld
        Next i
        ' Copies 78 Diagramm entries, thirteen for each of six player slots, into the chart
        ' dialog.
        For i As Integer = 1 To 78
            DiagrammDialog.Jahr(i) = Diagramm(i).Jahr
            DiagrammDialog.JAusgaben(i) = Diagramm(i).JAusgaben
            DiagrammDialog.JEinkommen(i) = Diagramm(i).JEinkommen
            DiagrammDialog.MAusgaben(i) = Diagramm(i).MAusgaben
            DiagrammDialog.MEinkommen(i) = Diagramm(i).MEinkommen
            DiagrammDialog.Monat(i) = Diagramm(i).Monat
        Next
        For i As Integer = 1 To Spieler + Gegner
            DiagrammDialog.SpielerName(i) = SpielerDaten(i).Name
            DiagrammDialog.Ausgeschieden(i) = SpielerDaten(i).Ausgeschieden
        Next i
        DiagrammDialog.Reihe = Reihe
        DiagrammDialog.Spieldatum = SpielDatum
        DiagrammDialog.Spieler = Spieler
        DiagrammDialog.Gegner = Gegner
        DiagrammDialog.ShowDialog()
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click  'Statistik
        ' Entry 0 holds the visitor totals over shops 1 to 31. It is reset first, so repeated
        ' clicks do not add the totals onto themselves. Profits are not summed into entry 0.
        Statistik(0).GBesucher = 0
        Statistik(0).SBesucher = 0
        For i As Integer = 1 To 31
            Statistik(0).GBesucher += Statistik(i).GBesucher
            Statistik(0).SBesucher += Statistik(i).SBesucher
        Next i
        For i As Integer = 0 To 31
            StatistikDialog.GBesucher(i) = Statistik(i).GBesucher
            StatistikDialog.SBesucher(i) = Statistik(i).SBesucher
            StatistikDialog.GProfit(i) = Statistik(i).GProfit
            StatistikDialog.SProfit(i) = Statistik(i).SProfit
            StatistikDialog.Besitzer(i) = Besitz(i).Besitzer
        Next i
        For i As Integer = 1 To Spieler + Gegner
            StatistikDialog.SpielerName(i) = SpielerDaten(i).Name
        Next i
        StatistikDialog.ShowDialog()
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs)
        ' Closing goes through the form's close sequence, so a Closing handler that sets Cancel
        ' keeps the window open.
        Me.Close()
    End Sub
    ''' <summary>
    ''' A player's worth is money plus the shop number times 100 for each owned shop; 1000 money
    ''' with shops 3 and 12 gives 1000 + 300 + 1200 = 2500.
    ''' </summary>
    Public Function SpielerWert(SpNr As Integer) As Integer
        Dim Wert As Integer
        Wert = SpielerDaten(SpNr).Geld
        For i As Integer = 1 To 31
            If Besitz(i).Besitzer = SpNr Then
                Wert += i * 100  ' Geschäftwert nach Feldzahl
            End If
        Next i
        Return Wert
    End Function
    Private Sub Timer6_Tick(sender As Object, e As EventArgs)
        ' Static keeps the count between ticks. Every 60 ticks the next ticker text is chosen in
        ' the order 2, 3, 4, 1, and Timer1 is started to show it. The count resets at 240, so the
        ' cycle repeats.
        Static Takt As Integer
        Takt += 1
        Select Case Takt
            Case 60
                NeuerMonat = Ticker(2)
                Timer1.Enabled = True
            Case 120
                NeuerMonat = Ticker(3)
                Timer1.Enabled = True
            Case 180
                NeuerMonat = Ticker(4)
                Timer1.Enabled = True
            Case 240
                Takt = 0
                NeuerMonat = Ticker(1)
                Timer1.Enabled = True
        End Select
    End Sub
    Private Sub Hauptfenster_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs)
        ' Closing is refused during a game when Button1 is disabled or the current player is
        ' numbered above Spieler. Otherwise a running game is saved first.
        If (Button1.Enabled = False Or Reihe > Spieler) And ImSpiel Then
            MsgBox("Sie können das Spiel nur beenden, wenn Sie an der Reihe sind.")
            e.Cancel = True
        ElseIf ImSpiel Then
            SpielstandSpeichern()
        End If
        ' Runs only when the close was not cancelled: statistics are saved, and the remaining time
        ' is written to data\ZeitGeld.ini under Einstellungen and Restzeit.
        If e.Cancel = False Then
            StatistikSpeichern()
            ' The path is set before WertSchreiben so that the value goes to this file.
            ini.Pfad = My.Application.Info.DirectoryPath & "\data\ZeitGeld.ini"
            ini.WertSchreiben("Einstellungen", "Restzeit", CStr(RegZeit))
            ' Blanks the ticker text with twelve spaces and starts Timer1 before the about box and
            ' the start window are shown.
            NeuerMonat = "            "
            Timer1.Enabled = True
            AboutBox1.ShowDialog()
            Startfenster.Show()
        End If
    End Sub

End Class
