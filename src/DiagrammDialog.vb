''' <summary>
''' Zeichnet für einen Spieler seine 13 Werte (Vermögen, Einkommen, Ausgaben) nach Monaten oder
''' Jahren. Spieler N hat die Plätze (N-1)*13+1 … N*13, der letzte ist der laufende Monat bzw. das Jahr.
''' </summary>
Public Class DiagrammDialog
    ''' <summary>
    ''' Each array holds six blocks of 13 values in slots 1 to 78, and slot 0 is not read; Monat and
    ''' Jahr feed the Vermögen line.
    ''' </summary>
    Public Monat(78) As Integer, Jahr(78) As Integer
    Public MAusgaben(78) As Integer, MEinkommen(78) As Integer
    Public JAusgaben(78) As Integer, JEinkommen(78) As Integer
    Public SpielerName(6) As String, Ausgeschieden(6) As Boolean
    Public Reihe As Integer, Spieldatum As Date, Spieler As Integer, Gegner As Integer

    Private Sub DiagrammDialog_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        ComboBox1.Items.Clear()
        For i As Integer = 1 To Spieler + Gegner
            ComboBox1.Items.Add(SpielerName(i) & If(Ausgeschieden(i), " (ausgeschieden)", ""))
        Next
        RadioButton1.Checked = True
        ' A Reihe outside the list leaves no selection, and Paint then draws nothing.
        If Reihe >= 1 And Reihe <= ComboBox1.Items.Count Then ComboBox1.SelectedIndex = Reihe - 1
    End Sub

    ''' <summary>
    ''' Switching to the other option also unchecks RadioButton1, so this one handler redraws for
    ''' both views.
    ''' </summary>
    Private Sub Neuzeichnen() Handles ComboBox1.SelectedIndexChanged, RadioButton1.CheckedChanged
        PictureBox1.Invalidate()
    End Sub

    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        Dim Platz As Integer = ComboBox1.SelectedIndex + 1
        If Platz < 1 Then Exit Sub
        Dim Start As Integer = (Platz - 1) * 13
        ' Reihen holds the three arrays themselves, in legend order: Vermögen, Einkommen,
        ' Ausgaben.
        Dim Reihen()() As Integer, Namen() As String = {"Vermögen", "Einkommen", "Ausgaben"}
        Dim Farben() As Color = {Color.Blue, Color.Green, Color.Red}
        If RadioButton1.Checked Then
            Reihen = {Monat, MEinkommen, MAusgaben}
        Else
            Reihen = {Jahr, JEinkommen, JAusgaben}
        End If
        ' Starting at 0 and 1 keeps zero inside the scale and the span at least 1, so Y never
        ' divides by zero.
        Dim Kleinst As Integer = 0, Größt As Integer = 1
        For Each Werte As Integer() In Reihen
            For i As Integer = 1 To 13
                Kleinst = Math.Min(Kleinst, Werte(Start + i))
                Größt = Math.Max(Größt, Werte(Start + i))
            Next
        Next
        Dim g As Graphics = e.Graphics
        Dim Links As Integer = 70, Oben As Integer = 30, Breite As Integer = PictureBox1.Width - 90
        Dim Höhe As Integer = PictureBox1.Height - 70
        ' Maps a value linearly from Kleinst at the bottom to Größt at the top. Example: Kleinst
        ' -200, Größt 800 and Höhe 300 put 0 at Oben + 240.
        Dim Y = Function(Wert As Integer) CSng(Oben + Höhe - (Wert - Kleinst) / (Größt - Kleinst) * Höhe)
        ' Thirteen points over 12 gaps: i = 1 sits at Links and i = 13 at Links + Breite.
        Dim X = Function(i As Integer) CSng(Links + (i - 1) * Breite / 12)
        ' The horizontal axis is drawn at value 0 rather than at the bottom, so negative values
        ' fall below it.
        g.DrawLine(Pens.Black, Links, Y(0), Links + Breite, Y(0))
        g.DrawLine(Pens.Black, Links, Oben, Links, Oben + Höhe)
        g.DrawString(Größt & " €", Font, Brushes.Black, 2, Oben - 6)
        g.DrawString(Kleinst & " €", Font, Brushes.Black, 2, Oben + Höhe - 6)
        For i As Integer = 1 To 13
            ' Beschriftung rückwärts vom Spieldatum: Platz 13 ist der laufende Monat bzw. das laufende Jahr.
            Dim Text As String
            If RadioButton1.Checked Then
                Dim d As Date = Spieldatum.AddMonths(i - 13)
                Text = Strings.Left(MonatsName(d.Month, d.Year), 3)
            Else
                Text = CStr(Spieldatum.Year + i - 13)
            End If
            g.DrawString(Text, Font, Brushes.Black, X(i) - 12, Oben + Höhe + 8)
        Next
        For r As Integer = 0 To 2
            Using Stift As New Pen(Farben(r), 2), Pinsel As New SolidBrush(Farben(r))
                ' Twelve segments join points i and i + 1, and the legend entries are placed 110
                ' pixels apart along the top.
                For i As Integer = 1 To 12
                    g.DrawLine(Stift, X(i), Y(Reihen(r)(Start + i)), X(i + 1), Y(Reihen(r)(Start + i + 1)))
                Next
                g.DrawString(Namen(r), Font, Pinsel, Links + 110 * r, 6)
            End Using
        Next
    End Sub

End Class
