''' <summary>
''' Ein Handelsangebot des Spielers Spieler: was er bietet (Geld, eigenes Geschäft oder Gutschein)
''' und was er vom gewählten Partner möchte. Abbrechen lässt kein Optionsfeld gewählt zurück.
''' </summary>
Public Class HandelDialog
    Public Spieler As Integer
    Public Geld(6) As Integer
    ' Jedes Geschäft als Chr(Geschäft + 34)
    Public Geschäft(6) As String
    Public Gutschein(6) As Boolean

    Private Sub GeschäfteEintragen(Liste As ListBox, Platz As Integer)
        Liste.Items.Clear()
        For Each Zeichen As Char In Geschäft(Platz) & ""
            Dim Nr As Integer = Asc(Zeichen) - 34
            Liste.Items.Add("#" & Nr & " - " & Geschäftsname(Nr))
        Next
    End Sub

    Private Function Partner() As Integer
        Return Val(Mid(CStr(DomainUpDown1.SelectedItem), 2, 1))
    End Function

    Private Sub WahlLöschen()
        For Each Wahl As RadioButton In {RadioButton1, RadioButton2, RadioButton3, RadioButton4, RadioButton5, RadioButton6}
            Wahl.Checked = False
        Next
    End Sub

    Private Sub HandelDialog_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        WahlLöschen()
        NumericUpDown1.Value = 0
        NumericUpDown2.Value = 0
        GeschäfteEintragen(ListBox1, Spieler)
        RadioButton3.Enabled = Gutschein(Spieler)
        ' Monos DomainUpDown zählt nach Items.Clear() die Auswahl falsch weiter; ein frisches Feld
        ' mit denselben Einträgen wählt richtig.
        Dim Partnerwahl As New DomainUpDown With {.Bounds = DomainUpDown1.Bounds, .ReadOnly = True}
        Partnerwahl.Items.AddRange(DomainUpDown1.Items)
        DomainUpDown1.Parent.Controls.Add(Partnerwahl)
        DomainUpDown1.Dispose()
        DomainUpDown1 = Partnerwahl
        If DomainUpDown1.Items.Count > 0 Then DomainUpDown1.SelectedIndex = 0
        PartnerAnzeigen()
    End Sub

    Private Sub PartnerAnzeigen() Handles DomainUpDown1.SelectedItemChanged
        GeschäfteEintragen(ListBox2, Partner())
        RadioButton4.Enabled = Gutschein(Partner())
        If Not RadioButton4.Enabled Then RadioButton4.Checked = False
    End Sub

    Private Sub HandelDialog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If DialogResult <> DialogResult.OK Then WahlLöschen()
    End Sub

End Class
