''' <summary>
''' Würfelt die Miete eines Verkehrsgeschäfts aus. Ziel 1: Augensumme zweier Würfel, Ziel 2: ein
''' Würfel, Ziel 3: Zahl der Würfe bis zur ersten Eins. GPreis = EPreis × Ergebnis.
''' </summary>
Public Class Auswürfeln
    ''' <summary>
    ''' The caller sets Reihe, EPreis, Spieler and Ziel before ShowDialog and reads GPreis
    ''' afterwards; a Reihe above Spieler marks a player who rolls without input.
    ''' </summary>
    Public Reihe As Integer, EPreis As Integer, Spieler As Integer, Ziel As Integer, GPreis As Integer

    Private Sub Auswürfeln_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        GPreis = 0
        ' Clearing Label2 matters for the third case, which appends each roll to it.
        Label2.Text = ""
        Label3.Text = ""
        Select Case Ziel
            Case 1 : Label1.Text = "Die Miete beträgt " & EPreis & " € mal die Augensumme zweier Würfel."
            Case 2 : Label1.Text = "Die Miete beträgt " & EPreis & " € mal die Augenzahl eines Würfels."
            Case Else : Label1.Text = "Die Miete beträgt " & EPreis & " € mal die Zahl der Würfe bis zur ersten Eins."
        End Select
        ' OK stays locked until a roll has set GPreis.
        OK_Button.Enabled = False
        ' Ein Computer würfelt selbst und schließt nach einer kurzen Pause.
        Button1.Enabled = Reihe <= Spieler
        If Reihe > Spieler Then
            Werfen()
            Timer1.Start()
        End If
    End Sub

    Private Sub Werfen()
        Dim Augen As Integer, Ergebnis As Integer
        Select Case Ziel
            Case 1
                Augen = Zufallszahl(1, 6)
                Dim Augen2 As Integer = Zufallszahl(1, 6)
                Ergebnis = Augen + Augen2
                Label2.Text = Augen & " + " & Augen2 & " = " & Ergebnis
            Case 2
                Ergebnis = Zufallszahl(1, 6)
                Label2.Text = "Gewürfelt: " & Ergebnis
            Case Else
                ' Runs at least once; rolls of 4, 3, 1 give Ergebnis 3.
                Do
                    Augen = Zufallszahl(1, 6)
                    Ergebnis += 1
                    Label2.Text &= Augen & " "
                Loop Until Augen = 1
                Label2.Text &= "→ " & Ergebnis & " Würfe"
        End Select
        ' Example: EPreis 12 and a roll of 3 + 5 give 12 × 8 = 96 €.
        GPreis = EPreis * Ergebnis
        Label3.Text = "Zu zahlen: " & GPreis & " €"
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Werfen()
        ' Only one roll is allowed per showing; OK unlocks so the result can be confirmed.
        Button1.Enabled = False
        OK_Button.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Stopping first keeps the timer from firing again; setting DialogResult closes the modal
        ' dialog.
        Timer1.Stop()
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
