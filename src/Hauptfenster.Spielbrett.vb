Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One picture box per day field, indexes 1 to 31 with 0 left empty. A box is shown for days
    ''' past the end of the month and for days whose Besitz status is 1 or 2, which then carry the
    ''' matching image.
    ''' </summary>
    Dim Abdeckung() As PictureBox

    Private Sub Hauptfenster_Load(sender As Object, e As EventArgs)
        Dim i As Integer, Winkel As Double
        ini = New IniDatei
        ' Players and days are counted from 1, so index 0 of these arrays stays unused. Statistik
        ' is the exception, since it is read and written for 0 to 31. Diagramm holds 13 chart
        ' entries for each of up to 6 players (6 × 13 = 78).
        ReDim SpielerDaten(6), Besitz(31), Figuren(6), Marker(31), Abdeckung(31)
        ReDim Diagramm(78), Billianz(18), Statistik(31), Ticker(4)
        ' Figuren, Marker und Abdeckungen stehen auf den Plätzen, die auch FigurenAnzeigen nutzt.
        For i = 1 To 6
            Figuren(i) = New PictureBox With {.Size = New Size(16, 16), .BackColor = SpielerFarbe(i),
                .BorderStyle = BorderStyle.FixedSingle, .Visible = False}
            Controls.Add(Figuren(i))
        Next
        For i = 1 To 31
            ' For day 1 the angle is 360/35 × 2 + 90 ≈ 110.57°, and each further day adds about
            ' 10.29°.
            Winkel = (360 / 35 * (i + 1) + 90) / 180 * Math.PI
            Marker(i) = New Label With {.Text = "●", .Size = New Size(20, 20), .Visible = False,
                .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font(Font.FontFamily, 12)}
            ' The marker is 20 pixels wide at radius 290 from 357, and the cover is 48 pixels wide
            ' at radius 334 from 343. The different offsets put both centres on the same point:
            ' 357 + 10 = 343 + 24 = 367.
            Marker(i).Location = New Point(CInt(290 * Math.Cos(Winkel)) + 357, CInt(290 * Math.Sin(Winkel)) + 357)
            Controls.Add(Marker(i))
            Abdeckung(i) = New PictureBox With {.Size = New Size(48, 48), .BackColor = Color.Gray,
                .SizeMode = PictureBoxSizeMode.StretchImage, .Visible = False}
            Abdeckung(i).Location = New Point(CInt(334 * Math.Cos(Winkel)) + 343, CInt(334 * Math.Sin(Winkel)) + 343)
            Controls.Add(Abdeckung(i))
        Next
        ' ini is shared, and Pfad picks the file for every later read. A missing Restzeit reads as
        ' "" and Val turns that into 0.
        ini.Pfad = My.Application.Info.DirectoryPath & "\data\ZeitGeld.ini"
        RegZeit = Val(ini.WertLesen("Einstellungen", "Restzeit", "", 1024))
        ini.Pfad = My.Application.Info.DirectoryPath & "\data\Statistik.ini"
        For i = 0 To 31
            ' The all-time totals per shop are loaded whether the game is new or loaded.
            Statistik(i).GBesucher = Val(ini.WertLesen("Geschäft" & i, "GesamtBesucher", "", 1024))
            Statistik(i).GProfit = Val(ini.WertLesen("Geschäft" & i, "GesamtProfit", "", 1024))
        Next
        If SpielstandNummer = 0 Then
            ' Index 0 is Nothing, so the player number indexes these arrays directly. Spieler +
            ' Gegner must not exceed 6.
            Dim Namen() As TextBox = {Nothing, Startfenster.TextBox1, Startfenster.TextBox2, Startfenster.TextBox3,
                Startfenster.TextBox4, Startfenster.TextBox5, Startfenster.TextBox6}
            Dim Geburtstage() As DateTimePicker = {Nothing, Startfenster.DateTimePicker1, Startfenster.DateTimePicker2,
                Startfenster.DateTimePicker3, Startfenster.DateTimePicker4, Startfenster.DateTimePicker5, Startfenster.DateTimePicker6}
            Spieler = Startfenster.NumericUpDown1.Value
            Gegner = Startfenster.NumericUpDown2.Value
            For i = 1 To Spieler + Gegner
                Dim g As Date = Geburtstage(i).Value
                SpielerDaten(i).Name = Namen(i).Text
                ' For example, a birthday on 5 March 1990 gives "05. März 1990".
                SpielerDaten(i).GDatum = Format(g, "dd") & ". " & MonatsName(g.Month, g.Year) & " " & g.Year
                SpielerDaten(i).Geld = 5000
                SpielerDaten(i).Feld = -1
                ' This spreads players 1 to 6 from -3.75 to 3.75 in steps of 1.5.
                SpielerDaten(i).Neigung = (i - 3.5) * 1.5
            Next
            ' A new game starts on the first of the current month.
            SpielDatum = DateSerial(Now.Year, Now.Month, 1)
        Else
            ' SpielstandLaden switches ini to SaveGame.ini, so the statistics path has to be set
            ' again afterwards.
            SpielstandLaden()
            ini.Pfad = My.Application.Info.DirectoryPath & "\data\Statistik.ini"
            For i = 0 To 31
                Statistik(i).SBesucher = Val(ini.WertLesen("Spiel" & SpielstandNummer, "Besucher" & i, "", 1024))
                Statistik(i).SProfit = Val(ini.WertLesen("Spiel" & SpielstandNummer, "Profit" & i, "", 1024))
            Next
            ' Gespeichert wird nur im Zug eines Menschen: NächsterSpieler gibt ihm den Zug wieder.
            Reihe -= 1
        End If
        ImSpiel = True
        Timer4.Enabled = True
        ' For a loaded game this passes True, which keeps the saved field statuses instead of
        ' laying them out afresh.
        DatumEinstellen(SpielstandNummer <> 0)
        ' Der erste Zug beginnt, sobald das Fenster steht.
        BeginInvoke(New MethodInvoker(AddressOf NächsterSpieler))
    End Sub

    ''' <summary>
    ''' Bringt die Laufschrift Label14 wie eine Fallblattanzeige Zeichen für Zeichen auf NeuerMonat.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
        ' The current text is padded or cut to the target length. For example, "AB" becomes "AB "
        ' when the target has three characters.
        Dim Anzeige As String = Label14.Text.PadRight(Len(NeuerMonat)).Substring(0, Len(NeuerMonat))
        For i As Integer = 1 To Len(NeuerMonat)
            ' Only the first differing character changes per tick. Going from "ABC" to "ABD" takes
            ' one tick to change C, and a second tick finds no difference and stops the timer.
            If Mid(Anzeige, i, 1) <> Mid(NeuerMonat, i, 1) Then
                Mid(Anzeige, i, 1) = Mid(NeuerMonat, i, 1)
                Label14.Text = Anzeige
                Exit Sub
            End If
        Next
        Label14.Text = NeuerMonat
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Legt den Monat von SpielDatum aus: Sonn- und Feiertage werden Feiertagsfelder (Status 2),
    ''' die übrigen Samstage Ereignisfelder (Status 1), Tage nach dem Monatsende werden abgedeckt.
    ''' Ein geladenes Spiel behält seinen gespeicherten Status, die Abdeckungen folgen ihm.
    ''' </summary>
    Sub DatumEinstellen(Optional Geladen As Boolean = False)
        Dim Tage As Integer = TageImMonat(SpielDatum.Month, SpielDatum.Year)
        For i As Integer = 1 To 31
            ' The image loaded for this day on the previous call is released before the box is
            ' cleared or refilled.
            Abdeckung(i).Image?.Dispose()
            Abdeckung(i).Image = Nothing
            Abdeckung(i).Visible = i > Tage
            ' A fresh layout clears every status first, so a Saturday or holiday from last month
            ' does not carry over.
            If Not Geladen Then Besitz(i).Status = 0
            ' Days past the month end only get the plain grey cover and keep status 0.
            If i > Tage Then Continue For
            Dim Tag As Date = DateSerial(SpielDatum.Year, SpielDatum.Month, i)
            If Not Geladen Then
                ' Feiertag expects a Kalfunk day number, hence OLE date plus Versatz. With
                ' Bundesland "", regional holidays come back with a "#" prefix, which is still not
                ' "", so they count as holidays too.
                If Tag.DayOfWeek = DayOfWeek.Sunday Or Feiertag(Tag.ToOADate + Versatz, "", "") <> "" Then
                    Besitz(i).Status = 2
                ElseIf Tag.DayOfWeek = DayOfWeek.Saturday Then
                    Besitz(i).Status = 1
                End If
            End If
            If Besitz(i).Status <> 0 Then
                ' For example, status 2 on day 7 loads "ftag7.emf", and status 1 on day 6 loads
                ' "efeld6.emf".
                Dim Bild As String = If(Besitz(i).Status = 2, "ftag", "efeld")
                Abdeckung(i).Image = Image.FromFile(My.Application.Info.DirectoryPath & "/abdeckung/" & Bild & i & ".emf")
                Abdeckung(i).Visible = True
            End If
        Next
        ' The "yy" format adds the two-digit year after the month name.
        NeuerMonat = TextUmsetzung(MonatsName(SpielDatum.Month, SpielDatum.Year) & " " & Format(SpielDatum, "yy"), 12)
        Timer1.Enabled = True
    End Sub
End Class
