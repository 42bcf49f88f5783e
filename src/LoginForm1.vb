''' <summary>
''' Die Registrierung: E-Mail, Serie und Passwort werden mit Hauptfenster.Passwortok geprüft und nur
''' dann in data/ZeitGeld.ini geschrieben. Abbrechen schließt, das Spiel geht weiter.
''' </summary>
Public Class LoginForm1
    Public PassZeichen() As Char = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ".ToCharArray()

    ''' <summary>Die kleinste Primzahl, die größer als Zahl ist.</summary>
    Public Function NächstePrimzahl(Zahl As Integer) As Integer
        Dim Kandidat As Integer = Math.Max(Zahl + 1, 2)
        Do
            Dim Teiler As Integer = 2
            Do While Teiler * Teiler <= Kandidat AndAlso Kandidat Mod Teiler <> 0
                Teiler += 1
            Loop
            If Teiler * Teiler > Kandidat Then Return Kandidat
            Kandidat += 1
        Loop
    End Function

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim Serie As Integer = SerieNumericUpDown.Value
        If Hauptfenster.Passwortok(PasswordTextBox.Text, EMailTextBox.Text, Serie) Then
            Dim ini As New IniDatei With {.Pfad = My.Application.Info.DirectoryPath & "\data\ZeitGeld.ini"}
            ini.WertSchreiben("Einstellungen", "Passwort", PasswordTextBox.Text)
            ini.WertSchreiben("Einstellungen", "E-Mail", EMailTextBox.Text)
            ini.WertSchreiben("Einstellungen", "Serie", CStr(Serie))
            Me.DialogResult = DialogResult.OK
        Else
            MsgBox("Das Passwort ist nicht gültig.", MsgBoxStyle.Exclamation, "Registrierung")
        End If
    End Sub

End Class
