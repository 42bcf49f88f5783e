' Runs a turn-based board game on a circular dial and draws clock-like hands for the current time
' of day, month and year behind it. NächsterSpieler picks the next active player and refreshes the
' panels and figures. A human then gets the buttons enabled; a computer opponent instead acts at
' random until it rolls. Würfeln starts Timer2, which animates the die outward and then calls
' FigurenZiehen; that sets BisFeld and starts Timer3, which steps the figure one field per tick
' and calls FeldAnweisung on arrival. Reihe, Gewürfelt, WurfSchritt and BisFeld carry state
' between these handlers, so the buttons stay disabled while a roll runs.
Imports System.Math

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Indexed by player number from 1; SpielerdatenAnzeigen reads indices up to 6 whatever the
    ''' player count, so the array must hold at least that many entries.
    ''' </summary>
    Dim SpielerDaten() As tSpielerDaten
    ''' <summary>
    ''' Indexed 1 to 31, one per owned-able field; a nonzero Besitzer is the owner's player number
    ''' and 0 means unowned.
    ''' </summary>
    Dim Besitz() As tBesitz
    ''' <summary>
    ''' Humans take player numbers 1 to Spieler and computer opponents follow up to Spieler +
    ''' Gegner. SpielDatum is read by character position in FigurenZiehen, so its text form must be
    ''' day.month.year with two-digit day and month.
    ''' </summary>
    Dim SpielDatum As Date, Gegner As Integer, Spieler As Integer
    Dim ini As IniDatei
    ''' <summary>
    ''' Reihe is the number of the player whose turn it is.
    ''' </summary>
    Dim Reihe As Integer, Jackpot As Integer
    ''' <summary>
    ''' Gewürfelt is overwritten on every Timer2 tick, so the value left at the last tick is the
    ''' roll.
    ''' </summary>
    Dim Figuren() As PictureBox, Gewürfelt As Integer
    ''' <summary>
    ''' WurfRichtung is the die's throw angle in degrees, WurfSchritt its distance in pixels from
    ''' the dial center, BisFeld the field the current figure walks to.
    ''' </summary>
    Dim WurfRichtung As Integer, WurfSchritt As Integer, BisFeld As Integer
    ''' <summary>
    ''' RegZeit at or below zero makes the next human turn check the stored credentials; it is then
    ''' reset to 600.
    ''' </summary>
    Dim Marker() As Label, RegZeit As Integer
    ''' <summary>
    ''' ZeigMin is the minute last painted, AktMin the minute seen by Timer4; a difference triggers
    ''' a repaint.
    ''' </summary>
    Dim AktMin As Integer, ZeigMin As Integer

    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Timer7 As System.Windows.Forms.Timer

    Sub NächsterSpieler()
        Dim i As Integer, s As Integer, k As Integer, z As Integer
        ' Advances cyclically, skipping players who dropped out or whose figure is past field 31;
        ' with 2 humans and 2 opponents, Reihe 4 becomes 5 and wraps to 1.
        Do
            Reihe = Reihe + 1
            If Reihe > Spieler + Gegner Then Reihe = 1
        Loop Until Not SpielerDaten(Reihe).Ausgeschieden And SpielerDaten(Reihe).Feld <= 31
        SpielerdatenAnzeigen()
        FigurenAnzeigen()
        ' Player numbers up to Spieler are humans and get the action buttons.
        If Reihe <= Spieler Then
            Button1.Enabled = True : Button2.Enabled = True : Button3.Enabled = True
            Button4.Enabled = True : Button5.Enabled = True : Button6.Enabled = True
            Button7.Enabled = True
            Button1.Focus()
            Timer7.Enabled = False
            ' Empty password or e-mail counts as a failed check; either way the login dialog is
            ' shown modally and RegZeit is reset, whatever the dialog's outcome.
            If RegZeit <= 0 Then
                ini.Pfad = My.Application.Info.DirectoryPath & "\data\ZeitGeld.ini"
                Dim p As String = ini.WertLesen("Einstellungen", "Passwort", "", 1024)
                Dim m As String = ini.WertLesen("Einstellungen", "E-Mail", "", 1024)
                Dim se As Integer = Val(ini.WertLesen("Einstellungen", "Serie", "", 1024))
                Dim p_ok As Boolean
                If (p = "") Or (m = "") Then
                    p_ok = False
                Else
                    If Passwortok(p, m, se) Then
                        p_ok = True
                    Else
                        p_ok = False
                    End If
                End If
                If Not p_ok Then LoginForm1.ShowDialog()
                RegZeit = 600
            End If
        Else
            Button1.Enabled = False : Button2.Enabled = False : Button3.Enabled = False
            Button4.Enabled = False : Button5.Enabled = False : Button6.Enabled = False
            Button7.Enabled = False
            Timer7.Enabled = True
            ' s counts owned fields; k then limits Handeln to at most s calls per opponent turn.
            s = 0
            For i = 1 To 31
                If Besitz(i).Besitzer Then s = s + 1
            Next
            ' Picks random actions until choice 1 rolls; Würfeln only starts timers, so the roll
            ' animation runs after this loop and the method return.
            Do
                z = Zufallszahl(1, 3)
                Select Case z
                    Case 1
                        Würfeln()
                    Case 2
                        k = k + 1
                        If k <= s Then Handeln()
                    Case 3
                        Verkaufen()
                End Select
            Loop Until z = 1
        End If
    End Sub

    ''' <summary>
    ''' Each of the six panels is shown only if that player exists and hasn't dropped out. VB And
    ''' doesn't short-circuit, so SpielerDaten(6) is read even with fewer players. Name and money
    ''' labels are not paired in number order (Label1 name with Label2 money, but Label4 name with
    ''' Label3 money).
    ''' </summary>
    Sub SpielerdatenAnzeigen()
        If Spieler + Gegner >= 1 And Not SpielerDaten(1).Ausgeschieden Then
            GroupBox3.Visible = True
            GroupBox3.BackColor = SpielerFarbe(1)
            Label1.Text = SpielerDaten(1).Name
            Label2.Text = SpielerDaten(1).Geld & " €"
        Else
            GroupBox3.Visible = False
        End If
        If Spieler + Gegner >= 2 And Not SpielerDaten(2).Ausgeschieden Then
            GroupBox4.Visible = True
            GroupBox4.BackColor = SpielerFarbe(2)
            Label4.Text = SpielerDaten(2).Name
            Label3.Text = SpielerDaten(2).Geld & " €"
        Else
            GroupBox4.Visible = False
        End If
        If Spieler + Gegner >= 3 And Not SpielerDaten(3).Ausgeschieden Then
            GroupBox5.Visible = True
            GroupBox5.BackColor = SpielerFarbe(3)
            Label6.Text = SpielerDaten(3).Name
            Label5.Text = SpielerDaten(3).Geld & " €"
        Else
            GroupBox5.Visible = False
        End If
        If Spieler + Gegner >= 4 And Not SpielerDaten(4).Ausgeschieden Then
            GroupBox6.Visible = True
            GroupBox6.BackColor = SpielerFarbe(4)
            Label8.Text = SpielerDaten(4).Name
            Label7.Text = SpielerDaten(4).Geld & " €"
        Else
            GroupBox6.Visible = False
        End If
        If Spieler + Gegner >= 5 And Not SpielerDaten(5).Ausgeschieden Then
            GroupBox7.Visible = True
            GroupBox7.BackColor = SpielerFarbe(5)
            Label10.Text = SpielerDaten(5).Name
            Label9.Text = SpielerDaten(5).Geld & " €"
        Else
            GroupBox7.Visible = False
        End If
        If Spieler + Gegner >= 6 And Not SpielerDaten(6).Ausgeschieden Then
            GroupBox8.Visible = True
            GroupBox8.BackColor = SpielerFarbe(6)
            Label12.Text = SpielerDaten(6).Name
            Label11.Text = SpielerDaten(6).Geld & " €"
        Else
            GroupBox8.Visible = False
        End If
        Label13.Text = "An der Reihe: " & SpielerDaten(Reihe).Name
        Label15.Text = "Jackpot: " & Jackpot & " €"
        ' Each owned field shows its marker in the owner's color; unowned markers are hidden.
        For i As Integer = 1 To 31
            If Besitz(i).Besitzer Then
                Marker(i).Visible = True
                Marker(i).ForeColor = SpielerFarbe(Besitz(i).Besitzer)
            Else
                Marker(i).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Places each active figure on a circle of radius 334 around the dial center at 367,367,
    ''' dividing the circle into 35 steps.
    ''' </summary>
    Sub FigurenAnzeigen()
        Dim i As Integer, Winkel As Single, Radius As Integer
        Radius = 334
        For i = 1 To Spieler + Gegner
            If Not SpielerDaten(i).Ausgeschieden Then
                ' The +90 puts field -1 straight below the center, since screen Y grows downward;
                ' Neigung offsets figures sharing a field. Feld 0 with Neigung 0 gives about
                ' 100.3°, so the figure's center lands near 307,696.
                Winkel = 360 / 35 * (SpielerDaten(i).Feld + 1) + SpielerDaten(i).Neigung + 90
                Winkel = Winkel / 180 * PI
                Figuren(i).Left = Radius * Cos(Winkel) - Figuren(i).Width / 2 + 367
                Figuren(i).Top = Radius * Sin(Winkel) - Figuren(i).Height / 2 + 367
                Figuren(i).Visible = True
            Else
                Figuren(i).Visible = False
            End If
        Next
        ' Figure slots beyond the player count, up to the sixth, are always hidden.
        For i = Spieler + Gegner + 1 To 6
            Figuren(i).Visible = False
        Next
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
        Würfeln()
    End Sub

    Sub Würfeln()
        Button1.Enabled = False : Button2.Enabled = False : Button3.Enabled = False
        Button4.Enabled = False : Button5.Enabled = False : Button6.Enabled = False
        Button7.Enabled = False
        ' The die starts centered on the dial, and the direction is picked once per throw.
        PictureBox1.Left = 367 - PictureBox1.Width / 2
        PictureBox1.Top = 367 - PictureBox1.Height / 2
        WurfRichtung = Zufallszahl(0, 359)
        WurfSchritt = 0
        Timer2.Enabled = True
        Timer7.Enabled = True
    End Sub

    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs)
        Dim Winkel As Single
        ' A new face is drawn and its image loaded each tick, so the die appears to tumble as it
        ' moves.
        Gewürfelt = Zufallszahl(1, 6)
        ' Ten pixels per tick; the test below first passes at 280, so a throw takes 28 ticks and
        ' ends at the minute hand's length.
        WurfSchritt = WurfSchritt + 10
        PictureBox1.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/würfel/" & Gewürfelt & ".jpg")
        Winkel = WurfRichtung / 180 * PI
        PictureBox1.Left = WurfSchritt * Cos(Winkel) - PictureBox1.Width / 2 + 367
        PictureBox1.Top = WurfSchritt * Sin(Winkel) - PictureBox1.Height / 2 + 367
        If WurfSchritt >= 272 Then
            Timer2.Enabled = False
            ' The repaint clears the die's path across the painted hands.
            Invalidate()
            FigurenZiehen()
        End If
    End Sub

    Sub FigurenZiehen()
        Dim Monat As Integer, Jahr As Integer
        ' Month and year come from SpielDatum's text, so the month length below follows the game
        ' date, not the system clock.
        Monat = Val(Mid(SpielDatum, 4, 2))
        Jahr = Val(Mid(SpielDatum, 7, 4))
        ' A negative field means the figure hasn't entered the board, so it walks to the rolled
        ' number.
        If SpielerDaten(Reihe).Feld < 0 Then
            BisFeld = Gewürfelt
        Else
            BisFeld = SpielerDaten(Reihe).Feld + Gewürfelt
            ' Passing the month's last day jumps straight to 32. With a 30-day month, field 26
            ' plus 5 gives 31, which becomes 32; field 28 plus 6 stays 34. Anything over 35 is
            ' capped, e.g. 33 plus 4 gives 35.
            If BisFeld > TageImMonat(Monat, Jahr) And BisFeld < 32 Then BisFeld = 32
        End If
        If BisFeld > 35 Then BisFeld = 35
        Timer3.Enabled = True
    End Sub

    Private Sub Timer3_Tick(sender As System.Object, e As System.EventArgs)
        SpielerDaten(Reihe).Feld = SpielerDaten(Reihe).Feld + 1
        FigurenAnzeigen()
        ' The stop needs an exact match; BisFeld is always above the starting field because a turn
        ' starts only at 31 or below and the roll adds at least one.
        If SpielerDaten(Reihe).Feld = BisFeld Then
            Timer3.Enabled = False
            'Feld ind. Begegnungen auslösen
            FeldAnweisung()
        End If
    End Sub

    Private Sub Timer4_Tick(sender As System.Object, e As System.EventArgs)
        Dim i As Integer
        AktMin = Now.Minute
        ' Repaints the hands only when the minute has changed since the last paint.
        If AktMin <> ZeigMin Then Invalidate()
        For i = 1 To Spieler + Gegner
            ' Warned players' labels are hidden on even seconds and shown on odd ones, making them
            ' blink; everyone else's stay visible.
            If SpielerDaten(i).Warnung Then
                If Now.Second Mod 2 = 0 Then
                    Select Case i
                        Case 1
                            Label1.Visible = False : Label2.Visible = False
                        Case 2
                            Label3.Visible = False : Label4.Visible = False
                        Case 3
                            Label5.Visible = False : Label6.Visible = False
                        Case 4
                            Label7.Visible = False : Label8.Visible = False
                        Case 5
                            Label9.Visible = False : Label10.Visible = False
                        Case 6
                            Label11.Visible = False : Label12.Visible = False
                    End Select
                Else
                    Select Case i
                        Case 1
                            Label1.Visible = True : Label2.Visible = True
                        Case 2
                            Label3.Visible = True : Label4.Visible = True
                        Case 3
                            Label5.Visible = True : Label6.Visible = True
                        Case 4
                            Label7.Visible = True : Label8.Visible = True
                        Case 5
                            Label9.Visible = True : Label10.Visible = True
                        Case 6
                            Label11.Visible = True : Label12.Visible = True
                    End Select
                End If
            Else
                Select Case i
                    Case 1
                        Label1.Visible = True : Label2.Visible = True
                    Case 2
                        Label3.Visible = True : Label4.Visible = True
                    Case 3
                        Label5.Visible = True : Label6.Visible = True
                    Case 4
                        Label7.Visible = True : Label8.Visible = True
                    Case 5
                        Label9.Visible = True : Label10.Visible = True
                    Case 6
                        Label11.Visible = True : Label12.Visible = True
                End Select
            End If
        Next
    End Sub

    Private Sub Hauptfenster_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
        Dim Stundenzeiger As New Pen(Color.Black, 4)
        Dim Minutenzeiger As New Pen(Color.Black, 2)

        Dim Jahreszeiger As New Pen(Color.Blue, 4)
        Dim Monatszeiger As New Pen(Color.Blue, 2)

        Dim Tag As Integer = Now.Day, Monat As Integer = Now.Month
        Dim Std As Integer = Now.Hour, Min As Integer = Now.Minute
        Dim Jahr As Integer = Now.Year, YTag As Integer = Now.DayOfYear
        Dim TageJahr As Integer, TageMonat As Integer
        Dim Winkel As Single, X As Single, Y As Single

        ZeigMin = Now.Minute

        TageMonat = TageImMonat(Monat, Jahr)
        ' Gregorian rule: years divisible by 4 are leap years unless divisible by 100 but not by
        ' 400.
        If Jahr Mod 4 = 0 Then
            If Jahr Mod 400 = 0 Then
                TageJahr = 366
            Else
                If Jahr Mod 100 = 0 Then
                    TageJahr = 365
                Else
                    TageJahr = 366
                End If
            End If
        Else
            TageJahr = 365
        End If
        ' The hour hand turns once per day, not per 12 hours: 0.25° per minute, and -90 puts
        ' midnight at the top. At 18:00 the angle is 270 - 90 = 180°, pointing left.
        Winkel = 0.25 * (Std * 60 + Min) - 90
        Winkel = Winkel / 180 * PI
        X = 367 + 181 * Cos(Winkel)
        Y = 367 + 181 * Sin(Winkel)
        e.Graphics.DrawLine(Stundenzeiger, 367, 367, X, Y)
        Winkel = 6 * Min - 90
        Winkel = Winkel / 180 * PI
        X = 367 + 272 * Cos(Winkel)
        Y = 367 + 272 * Sin(Winkel)
        e.Graphics.DrawLine(Minutenzeiger, 367, 367, X, Y)

        ' The year hand advances per hour of the year, and the month hand below per hour of the
        ' month. Both start at the top at midnight on the first day.
        Winkel = (360 / (TageJahr * 24)) * ((YTag - 1) * 24 + Std) - 90
        Winkel = Winkel / 180 * PI
        X = 367 + 181 * Cos(Winkel)
        Y = 367 + 181 * Sin(Winkel)
        e.Graphics.DrawLine(Jahreszeiger, 367, 367, X, Y)
        Winkel = (360 / (TageMonat * 24)) * ((Tag - 1) * 24 + Std) - 90
        Winkel = Winkel / 180 * PI
        X = 367 + 272 * Cos(Winkel)
        Y = 367 + 272 * Sin(Winkel)
        e.Graphics.DrawLine(Monatszeiger, 367, 367, X, Y)
        ' The pens are created on every paint and disposed here.
        Stundenzeiger.Dispose() : Minutenzeiger.Dispose() : Jahreszeiger.Dispose() : Monatszeiger.Dispose()

    End Sub

End Class
