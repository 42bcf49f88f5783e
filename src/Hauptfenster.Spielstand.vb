' Saves and loads the game state to an INI file in the application's data folder, writes per-shop
' statistics to a second INI file, and checks a password against a string built from a mail
' address and a serial number. Saving and loading both use the shared ini helper: they first set
' its Pfad and then read or write section "Spiel" followed by SpielstandNummer, so that number
' must be set before either call. Player fields are stored as one key per field with the player
' index appended. The chart, property and balance arrays are packed into one string per field.
' Loading follows the save layout key by key so the values round-trip.
Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

#Region "Variablen"
#End Region

#Region "Funktionen"
    ''' <summary>
    ''' Writes every part of the running game into SaveGame.ini under one slot section, then tells
    ''' the user which slot number was used.
    ''' </summary>
    Public Sub SpielstandSpeichern()
        Dim LetzterSpielstand, I, J As Integer
        Dim KZeit As String
        ini.Pfad = My.Application.Info.DirectoryPath & "\data\SaveGame.ini"
        ' A slot number of 0 means the game has no slot yet. The stored Max is read and raised by
        ' one, and the new value is written back before any game data. For example, Max 4 gives
        ' slot 5, and a missing Max gives Val("") = 0, so slot 1.
        If SpielstandNummer = 0 Then
            LetzterSpielstand = Val(ini.WertLesen("Spielstände", "Max", "", 1024)) + 1
            ini.WertSchreiben("Spielstände", "Max", CStr(LetzterSpielstand))
            SpielstandNummer = LetzterSpielstand
        End If
        ' Only indexes 1 to Spieler + Gegner are written, so the loader must know both counts
        ' before it reads these keys.
        For I = 1 To Spieler + Gegner
            ini.WertSchreiben("Spiel" & SpielstandNummer, "Ausgeschieden" & I, SpielerDaten(I).Ausgeschieden.ToString)
            ini.WertSchreiben("Spiel" & SpielstandNummer, "Feld" & I, CStr(SpielerDaten(I).Feld))
            ini.WertSchreiben("Spiel" & SpielstandNummer, "Datum" & I, SpielerDaten(I).GDatum)
            ini.WertSchreiben("Spiel" & SpielstandNummer, "Geld" & I, CStr(SpielerDaten(I).Geld))
            ini.WertSchreiben("Spiel" & SpielstandNummer, "Gutschein" & I, CStr(SpielerDaten(I).Gutschein))
            ini.WertSchreiben("Spiel" & SpielstandNummer, "Name" & I, SpielerDaten(I).Name)
            ini.WertSchreiben("Spiel" & SpielstandNummer, "Neigung" & I, CStr(SpielerDaten(I).Neigung))
            ini.WertSchreiben("Spiel" & SpielstandNummer, "Warnung" & I, SpielerDaten(I).Warnung.ToString)
            KZeit = ""
            For J = 1 To 13
                KZeit &= ZahlZuHex(Diagramm(I * 13 - 13 + J).Jahr, 4)
            Next
            ini.WertSchreiben("Spiel" & SpielstandNummer, "JD" & I, KZeit)
            KZeit = ""
            For J = 1 To 13
                KZeit &= ZahlZuHex(Diagramm(I * 13 - 13 + J).JAusgaben, 4)
            Next
            ini.WertSchreiben("Spiel" & SpielstandNummer, "JA" & I, KZeit)
            KZeit = ""
            For J = 1 To 13
                KZeit &= ZahlZuHex(Diagramm(I * 13 - 13 + J).JEinkommen, 4)
            Next
            ini.WertSchreiben("Spiel" & SpielstandNummer, "JE" & I, KZeit)
            KZeit = ""
            For J = 1 To 13
                KZeit &= ZahlZuHex(Diagramm(I * 13 - 13 + J).MAusgaben, 4)
            Next
            ini.WertSchreiben("Spiel" & SpielstandNummer, "MA" & I, KZeit)
            KZeit = ""
            For J = 1 To 13
                KZeit &= ZahlZuHex(Diagramm(I * 13 - 13 + J).MEinkommen, 4)
            Next
            ini.WertSchreiben("Spiel" & SpielstandNummer, "ME" & I, KZeit)
            KZeit = ""
            For J = 1 To 13
                KZeit &= ZahlZuHex(Diagramm(I * 13 - 13 + J).Monat, 4)
            Next
            ini.WertSchreiben("Spiel" & SpielstandNummer, "MD" & I, KZeit)
        Next
        KZeit = ""
        ' Each of the 31 properties is stored as one character, Chr(value + 35). An owner value of
        ' 0 becomes character code 35, so the whole field is a 31-character string.
        For I = 1 To 31
            KZeit &= Chr(Besitz(I).Besitzer + 35)
        Next
        ini.WertSchreiben("Spiel" & SpielstandNummer, "BB", KZeit)
        KZeit = ""
        For I = 1 To 31
            KZeit &= Chr(Besitz(I).Status + 35)
        Next
        ini.WertSchreiben("Spiel" & SpielstandNummer, "BS", KZeit)
        KZeit = ""
        ' The 18 balance entries are packed the same way as the chart fields, with one
        ' concatenated string per field.
        For I = 1 To 18
            KZeit &= ZahlZuHex(Billianz(I).Einnahmen, 4)
        Next
        ini.WertSchreiben("Spiel" & SpielstandNummer, "FE", KZeit)
        KZeit = ""
        For I = 1 To 18
            KZeit &= ZahlZuHex(Billianz(I).EKauf, 4)
        Next
        ini.WertSchreiben("Spiel" & SpielstandNummer, "FK", KZeit)
        KZeit = ""
        For I = 1 To 18
            KZeit &= ZahlZuHex(Billianz(I).GKauf, 4)
        Next
        ini.WertSchreiben("Spiel" & SpielstandNummer, "FG", KZeit)
        KZeit = ""
        For I = 1 To 18
            KZeit &= ZahlZuHex(Billianz(I).Sonst, 4)
        Next
        ini.WertSchreiben("Spiel" & SpielstandNummer, "FS", KZeit)
        KZeit = ""
        For I = 1 To 18
            KZeit &= ZahlZuHex(Billianz(I).Summe, 4)
        Next
        ini.WertSchreiben("Spiel" & SpielstandNummer, "FM", KZeit)
        KZeit = ""
        For I = 1 To 18
            KZeit &= ZahlZuHex(Billianz(I).Unterhalt, 4)
        Next
        ini.WertSchreiben("Spiel" & SpielstandNummer, "FU", KZeit)
        ' CStr on the game date and the current time uses the current culture, and SpielstandLaden
        ' reads the game date back with CDate.
        ini.WertSchreiben("Spiel" & SpielstandNummer, "Spieldatum", CStr(SpielDatum))
        ini.WertSchreiben("Spiel" & SpielstandNummer, "Gegner", CStr(Gegner))
        ini.WertSchreiben("Spiel" & SpielstandNummer, "Spieler", CStr(Spieler))
        ini.WertSchreiben("Spiel" & SpielstandNummer, "Reihe", CStr(Reihe))
        ini.WertSchreiben("Spiel" & SpielstandNummer, "Jackpot", CStr(Jackpot))
        ini.WertSchreiben("Spiel" & SpielstandNummer, "Inflation", CStr(Inflation))
        ini.WertSchreiben("Spiel" & SpielstandNummer, "Spielzeit", CStr(SpielZeit))
        ini.WertSchreiben("Spiel" & SpielstandNummer, "Datum", CStr(Now))
        MsgBox("Spielstand gespeichert!" & vbCrLf & "Speicherplatz: " & SpielstandNummer)
    End Sub

    ''' <summary>
    ''' Writes the all-time visitor and profit totals for shops 0 to 31 into Statistik.ini, in
    ''' sections named "Geschäft" plus the index.
    ''' </summary>
    Public Sub StatistikSpeichern()
        Dim I As Integer
        ini.Pfad = My.Application.Info.DirectoryPath & "\data\Statistik.ini"
        For I = 0 To 31
            ini.WertSchreiben("Geschäft" & I, "GesamtBesucher", CStr(Statistik(I).GBesucher))
            ini.WertSchreiben("Geschäft" & I, "GesamtProfit", CStr(Statistik(I).GProfit))
            ' The values for the current game are written only while a game is running. They go
            ' into Statistik.ini under the same "Spiel" slot section name that SaveGame.ini uses.
            If ImSpiel Then
                ini.WertSchreiben("Spiel" & SpielstandNummer, "Besucher" & I, CStr(Statistik(I).SBesucher))
                ini.WertSchreiben("Spiel" & SpielstandNummer, "Profit" & I, CStr(Statistik(I).SProfit))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Restores the slot given by SpielstandNummer. Scalar values are read first, because Spieler
    ''' and Gegner set the bound of the player loop below.
    ''' </summary>
    Public Sub SpielstandLaden()
        Dim KZeit As String
        Dim II, I, J As Integer
        ini.Pfad = My.Application.Info.DirectoryPath & "\data\SaveGame.ini"
        ' CDate throws if the stored game date is missing or cannot be parsed in the current
        ' culture.
        SpielDatum = CDate(ini.WertLesen("Spiel" & SpielstandNummer, "Spieldatum", "", 1024))
        Gegner = Val(ini.WertLesen("Spiel" & SpielstandNummer, "Gegner", "", 1024))
        Spieler = Val(ini.WertLesen("Spiel" & SpielstandNummer, "Spieler", "", 1024))
        Reihe = Val(ini.WertLesen("Spiel" & SpielstandNummer, "Reihe", "", 1024))
        Jackpot = Val(ini.WertLesen("Spiel" & SpielstandNummer, "Jackpot", "", 1024))
        Inflation = Val(ini.WertLesen("Spiel" & SpielstandNummer, "Inflation", "", 1024))
        SpielZeit = Val(ini.WertLesen("Spiel" & SpielstandNummer, "Spielzeit", "", 1024))
        For I = 1 To Spieler + Gegner
            KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "Ausgeschieden" & I, "", 1024)
            ' Only the exact text "True", as written by Boolean.ToString, gives True. Any other
            ' value, including a missing key, gives False.
            If KZeit = "True" Then
                SpielerDaten(I).Ausgeschieden = True
            Else
                SpielerDaten(I).Ausgeschieden = False
            End If
            SpielerDaten(I).Feld = Val(ini.WertLesen("Spiel" & SpielstandNummer, "Feld" & I, "", 1024))
            SpielerDaten(I).GDatum = ini.WertLesen("Spiel" & SpielstandNummer, "Datum" & I, "", 1024)
            SpielerDaten(I).Geld = Val(ini.WertLesen("Spiel" & SpielstandNummer, "Geld" & I, "", 1024))
            SpielerDaten(I).Gutschein = Val(ini.WertLesen("Spiel" & SpielstandNummer, "Gutschein" & I, "", 1024))
            SpielerDaten(I).Name = ini.WertLesen("Spiel" & SpielstandNummer, "Name" & I, "", 1024)
            KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "Neigung" & I, "", 1024)
            ' Val only accepts a dot as the decimal separator, while CStr under a culture that
            ' uses a decimal comma writes "0,75". Only the first comma is replaced, so "0,75"
            ' becomes "0.75" and yields 0.75.
            J = InStr(KZeit, ",")
            If J <> 0 Then
                Mid(KZeit, J, 1) = "."
            End If
            SpielerDaten(I).Neigung = Val(KZeit)
            KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "Warnung" & I, "", 1024)
            If KZeit = "True" Then
                SpielerDaten(I).Warnung = True
            Else
                SpielerDaten(I).Warnung = False
            End If
            ' Each chart string is read as 13 fields of 8 characters. Field II starts at II*8-7,
            ' so II = 3 reads characters 17 to 24.
            KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "JD" & I, "", 1024)
            For II = 1 To 13
                Diagramm(I * 13 - 13 + II).Jahr = HexZuZahl(Mid(KZeit, II * 8 - 7, 8))
            Next
            KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "JA" & I, "", 1024)
            For II = 1 To 13
                Diagramm(I * 13 - 13 + II).JAusgaben = HexZuZahl(Mid(KZeit, II * 8 - 7, 8))
            Next
            KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "JE" & I, "", 1024)
            For II = 1 To 13
                Diagramm(I * 13 - 13 + II).JEinkommen = HexZuZahl(Mid(KZeit, II * 8 - 7, 8))
            Next
            KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "MA" & I, "", 1024)
            For II = 1 To 13
                Diagramm(I * 13 - 13 + II).MAusgaben = HexZuZahl(Mid(KZeit, II * 8 - 7, 8))
            Next
            KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "ME" & I, "", 1024)
            For II = 1 To 13
                Diagramm(I * 13 - 13 + II).MEinkommen = HexZuZahl(Mid(KZeit, II * 8 - 7, 8))
            Next
            KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "MD" & I, "", 1024)
            For II = 1 To 13
                Diagramm(I * 13 - 13 + II).Monat = HexZuZahl(Mid(KZeit, II * 8 - 7, 8))
            Next
        Next
        ' Each character is turned back into a number by subtracting 35 from its code. This
        ' reverses the Chr(value + 35) step used when saving.
        KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "BB", "", 1024)
        For I = 1 To 31
            Besitz(I).Besitzer = Asc(Mid(KZeit, I, 1)) - 35
        Next
        KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "BS", "", 1024)
        For I = 1 To 31
            Besitz(I).Status = Asc(Mid(KZeit, I, 1)) - 35
        Next
        ' The balance strings are cut into 18 fields of 8 characters, using the same offset rule
        ' as the chart data.
        KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "FE", "", 1024)
        For I = 1 To 18
            Billianz(I).Einnahmen = HexZuZahl(Mid(KZeit, I * 8 - 7, 8))
        Next
        KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "FK", "", 1024)
        For I = 1 To 18
            Billianz(I).EKauf = HexZuZahl(Mid(KZeit, I * 8 - 7, 8))
        Next
        KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "FG", "", 1024)
        For I = 1 To 18
            Billianz(I).GKauf = HexZuZahl(Mid(KZeit, I * 8 - 7, 8))
        Next
        KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "FS", "", 1024)
        For I = 1 To 18
            Billianz(I).Sonst = HexZuZahl(Mid(KZeit, I * 8 - 7, 8))
        Next
        KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "FM", "", 1024)
        For I = 1 To 18
            Billianz(I).Summe = HexZuZahl(Mid(KZeit, I * 8 - 7, 8))
        Next
        KZeit = ini.WertLesen("Spiel" & SpielstandNummer, "FU", "", 1024)
        For I = 1 To 18
            Billianz(I).Unterhalt = HexZuZahl(Mid(KZeit, I * 8 - 7, 8))
        Next
    End Sub

    ''' <summary>
    ''' Each tick adds one to the play time, which is saved with the game, and takes one off
    ''' RegZeit.
    ''' </summary>
    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SpielZeit = SpielZeit + 1
        RegZeit = RegZeit - 1
    End Sub

    ''' <summary>
    ''' Builds the expected password from Mail and Serie and returns True only if Pass matches it
    ''' exactly.
    ''' </summary>
    Public Function Passwortok(ByVal Pass As String, Mail As String, Serie As Integer) As Boolean
        Dim St As String = ""
        Dim Zaehler As Integer = 0
        Dim A As Integer
        ' Starting from 0, positions are taken from LoginForm1.NächstePrimzahl. For each position
        ' still within Mail, the character code modulo 36 picks an entry from PassZeichen. The
        ' loop ends at the first position beyond the end of Mail.
        Do
            Zaehler = LoginForm1.NächstePrimzahl(Zaehler)
            If Zaehler <= Len(Mail) Then
                A = Asc(Mid(Mail, Zaehler, 1)) Mod 36
                St &= LoginForm1.PassZeichen(A)
            End If
        Loop While Zaehler <= Len(Mail)
        ' Serie is appended as six base-36 digits, most significant first, as ra runs from 5 down
        ' to 0. For example, 37 gives the digits 0,0,0,0,1,1, because 37 = 1*36 + 1.
        Dim Wert As Integer = Serie
        Dim ra As Integer = 6
        Do
            ra -= 1
            A = CInt(Int(Wert / (36 ^ ra)))
            St &= LoginForm1.PassZeichen(A)
            Wert = CInt(Wert - (36 ^ ra) * A)
        Loop While ra > 0
        If Pass = St Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this call sits in Finally, the base form is disposed even if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

End Class
