''' <summary>Die Highscore-Tabelle aus data/SaveGame.ini, Sektion Highscore, in Rangfolge.</summary>
Public Class HighScoreDialog

    ''' <summary>
    ''' The table is rebuilt from the file each time the dialog becomes visible, so scores written
    ''' since the last showing appear.
    ''' </summary>
    Private Sub HighScoreDialog_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        Dim ini As New IniDatei With {.Pfad = My.Application.Info.DirectoryPath & "\data\SaveGame.ini"}
        ListView1.Items.Clear()
        ' A missing Max reads as 0, which shows an empty list.
        For i As Integer = 1 To Val(ini.WertLesen("Highscore", "Max", "", 1024))
            Dim Zeit As Integer = Val(ini.WertLesen("Highscore", "Zeit" & i, "", 1024))
            Dim Zeile As New ListViewItem(i & ".")
            Zeile.SubItems.Add(ini.WertLesen("Highscore", "Name" & i, "", 1024))
            Zeile.SubItems.Add(ini.WertLesen("Highscore", "Punkte" & i, "", 1024) & " €")
            ' Zeit is in seconds: 3725 shows as "1:02:05". The "h" format drops whole days, so
            ' 90000 seconds (25 h) shows "1:00:00".
            Zeile.SubItems.Add(TimeSpan.FromSeconds(Zeit).ToString("h\:mm\:ss"))
            Zeile.SubItems.Add(ini.WertLesen("Highscore", "Datum" & i, "", 1024))
            ListView1.Items.Add(Zeile)
        Next
    End Sub

End Class
