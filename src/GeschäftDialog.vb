Public Class GeschäftDialog

    Private Sub GeschäftDialog_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Bei einem freien Geschäft ist "Bezahlen" gesperrt, dann kauft Button2; sonst löst er den Gutschein ein.
        If Visible Then Button2.Text = If(OK_Button.Enabled, "Gutschein einlösen", "Kaufen")
    End Sub

End Class
