''' <summary>
''' Das Startfenster: ein neues Spiel mit Spielern (Plätze 1 bis Spieler) und Computergegnern
''' (die Plätze danach), zusammen 2 bis 6, oder ein gespeichertes Spiel aus data/SaveGame.ini.
''' </summary>
Public Class Startfenster

    Private Sub Startfenster_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires when the form is hidden; rebuilding only on becoming visible
        ' refreshes the list each time the player comes back from a game.
        If Not Visible Then Exit Sub
        ' Die gespeicherten Spiele "Spiel1" … "Spiel" & Max, soweit sie noch bestehen
        Dim ini As New IniDatei With {.Pfad = My.Application.Info.DirectoryPath & "\data\SaveGame.ini"}
        ListBox1.Items.Clear()
        ' Slot numbers run from 1 to Max; a slot without a Datum, such as a deleted game, is
        ' skipped by the next check.
        For i As Integer = 1 To Val(ini.WertLesen("Spielstände", "Max", "", 1024))
            Dim Datum As String = ini.WertLesen("Spiel" & i, "Datum", "", 1024)
            If Datum = "" Then Continue For
            Dim Namen As String = ""
            ' The seat count is Spieler plus Gegner, the same sum the new-game check uses.
            For s As Integer = 1 To Val(ini.WertLesen("Spiel" & i, "Spieler", "", 1024)) + Val(ini.WertLesen("Spiel" & i, "Gegner", "", 1024))
                Namen &= If(s > 1, ", ", "") & ini.WertLesen("Spiel" & i, "Name" & s, "", 1024)
            Next
            ' Button2_Click parses the slot number back out of this exact format, so both must
            ' change together.
            ListBox1.Items.Add("#" & i & " - " & Datum & ": " & Namen)
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Plätze As Integer = NumericUpDown1.Value + NumericUpDown2.Value
        If Plätze < 2 Or Plätze > 6 Then
            MsgBox("Ein Spiel braucht zusammen zwei bis sechs Spieler und Computergegner.", MsgBoxStyle.Exclamation, "Neues Spiel")
            Exit Sub
        End If
        Hauptfenster.SpielstandNummer = 0
        Hauptfenster.Show()
        Me.Hide()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ListBox1.SelectedItem Is Nothing Then Exit Sub
        Dim Eintrag As String = ListBox1.SelectedItem
        ' Reads the digits between # and the first space: in #12 - …, the space is at position 4,
        ' so Mid takes 2 characters from position 2 and gives 12.
        Hauptfenster.SpielstandNummer = Val(Mid(Eintrag, 2, InStr(Eintrag, " ") - 2))
        Hauptfenster.Show()
        Me.Hide()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

End Class
