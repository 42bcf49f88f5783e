''' <summary>Die 31 Geschäfte mit Besitzer, Besuchern und Profit; Zeile 0 ist die Summe.</summary>
Public Class StatistikDialog
    ''' <summary>
    ''' Index 0 is the sum row and 1 to 31 the fields; the S arrays fill the first pair of visit and
    ''' profit columns, the G arrays the second pair.
    ''' </summary>
    Public GBesucher(31) As Integer, SBesucher(31) As Integer
    Public GProfit(31) As Integer, SProfit(31) As Integer
    Public Besitzer(31) As Integer
    Public SpielerName(6) As String

    Private Sub StatistikDialog_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        ListView1.Items.Clear()
        For i As Integer = 0 To 31
            Dim Zeile As New ListViewItem(If(i = 0, "", CStr(i)))
            Zeile.SubItems.Add(If(i = 0, "Alle Geschäfte", Geschäftsname(i)))
            ' Owner 0 is shown as Bank, otherwise the owner's seat number indexes SpielerName; the
            ' sum row has no owner.
            Zeile.SubItems.Add(If(i = 0, "", If(Besitzer(i) = 0, "Bank", SpielerName(Besitzer(i)))))
            Zeile.SubItems.Add(CStr(SBesucher(i)))
            Zeile.SubItems.Add(SProfit(i) & " €")
            Zeile.SubItems.Add(CStr(GBesucher(i)))
            Zeile.SubItems.Add(GProfit(i) & " €")
            ListView1.Items.Add(Zeile)
        Next
    End Sub

End Class
