' Runs one trade between the player whose turn it is (Reihe) and one other player who is not
' eliminated, then raises the price level. On a human turn (Reihe <= Spieler), HandelDialog is
' filled with each player's cash, owned fields and voucher flag, and the partner and both trade
' kinds are read back from it; on a computer turn they are drawn at random. Art1 is what Reihe
' gives and Art2 what it asks for: 1 money, 2 a field, 3 a voucher (Gutschein). A human partner
' answers each combination by message box, while a computer partner decides by fixed rules that
' use MonopolProzent and a field price of field number times (100 + Inflation). On acceptance the
' code moves ownership, vouchers and money, and books the money in Billianz and Diagramm.
Imports System.Math
Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Price level added to 100 in every field and voucher price. It starts at 0 and rises by one
    ''' after each trade combination that runs to its end, whether it is accepted or refused.
    ''' </summary>
    Private Inflation As Integer
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox


    ''' <summary>
    ''' Reihe is the acting player and SpielerNr the partner. Player indexes up to Spieler get
    ''' dialogs and message boxes; indexes above Spieler decide by the rules below. Any Exit Sub
    ''' leaves Inflation unchanged.
    ''' </summary>
    Sub Handeln()
        Dim Leerzeichen As Integer
        Dim Geschäfte As String
        Dim Begründung As String
        Dim Art1 As Integer
        Dim Art2 As Integer
        Dim Geld1 As Integer
        Dim Geld2 As Integer
        Dim Antwort As Integer
        Dim Grundstück1 As Integer
        Dim Grundstück2 As Integer
        Dim Verfügbar As Boolean
        Dim Versuch As Integer
        Dim Wert As Integer
        Dim SpielerNr As Integer
        If Reihe <= Spieler Then
            HandelDialog.Label1.Text = SpielerDaten(Reihe).Name
            HandelDialog.DomainUpDown1.Items.Clear()
            HandelDialog.Spieler = Reihe
            ' Every player, computers included, is loaded into the dialog, so it can list the
            ' fields and vouchers of whichever partner is picked.
            For I = 1 To Spieler + Gegner
                HandelDialog.Geld(I) = SpielerDaten(I).Geld
                Geschäfte = ""
                For II = 1 To 31
                    If Besitz(II).Besitzer = I Then
                        ' Each owned field is stored as one character, the field number plus 34.
                        ' Field 1 becomes Chr(35) "#" and field 31 becomes Chr(65) "A".
                        Geschäfte = Geschäfte + Chr(II + 34)
                    End If
                Next
                HandelDialog.Geschäft(I) = Geschäfte
                If SpielerDaten(I).Gutschein <> 0 Then HandelDialog.Gutschein(I) = True Else HandelDialog.Gutschein(I) = False
                ' The partner list leaves out Reihe itself and eliminated players. Each item
                ' starts with "#", then the player number.
                If SpielerDaten(I).Ausgeschieden = False And I <> Reihe Then
                    HandelDialog.DomainUpDown1.Items.Add("#" & I & " - " & SpielerDaten(I).Name)
                End If
            Next
            HandelDialog.ShowDialog()
            ' Reads the single character after "#" from the items built above. If nothing usable
            ' is read, SpielerNr stays 0 and the check further down ends the trade.
            SpielerNr = Val(Mid(HandelDialog.DomainUpDown1.SelectedItem, 2, 1))
            If HandelDialog.RadioButton1.Checked = True Then
                Art1 = 1
                Geld1 = HandelDialog.NumericUpDown1.Value
            End If
            If HandelDialog.RadioButton2.Checked = True Then
                Art1 = 2
                ' The field number is the text from the second character up to the first space.
                ' For example, an item "#12 …" gives Mid(…, 2, 2) = "12", which is field 12. If
                ' there is no space, Grundstück stays 0.
                Leerzeichen = InStr(HandelDialog.ListBox1.SelectedItem, " ")
                If Leerzeichen <> 0 Then
                    Grundstück1 = Val(Mid(HandelDialog.ListBox1.SelectedItem, 2, Leerzeichen - 2))
                End If
            End If
            If HandelDialog.RadioButton3.Checked = True Then
                Art1 = 3
            End If
            If HandelDialog.RadioButton6.Checked = True Then
                Art2 = 1
                Geld2 = HandelDialog.NumericUpDown2.Value
            End If
            If HandelDialog.RadioButton5.Checked = True Then
                Art2 = 2
                Leerzeichen = InStr(HandelDialog.ListBox2.SelectedItem, " ")
                If Leerzeichen <> 0 Then
                    Grundstück2 = Val(Mid(HandelDialog.ListBox2.SelectedItem, 2, Leerzeichen - 2))
                End If
            End If
            If HandelDialog.RadioButton4.Checked = True Then
                Art2 = 3
            End If
            ' Ends the trade if either kind or the partner is missing, so every branch below can
            ' rely on Art1, Art2 and SpielerNr being set.
            If Art1 = 0 Or Art2 = 0 Or SpielerNr = 0 Then Exit Sub
        Else
            ' The loop ends only once another player who is not eliminated is drawn, so it needs
            ' at least one such player.
            Do
                SpielerNr = Zufallszahl(1, Spieler + Gegner)
            Loop Until SpielerNr <> Reihe And SpielerDaten(SpielerNr).Ausgeschieden = False
            Verfügbar = False
            Versuch = 0
            ' Retries up to 255 draws until Reihe actually has something of the drawn kind. Money
            ' counts when the cash is at least 0, a field counts when Reihe owns any of fields 1
            ' to 31, and a voucher counts when its count is not 0.
            Do
                Art1 = Zufallszahl(1, 3)
                Versuch = Versuch + 1
                Select Case Art1
                    Case 1
                        If SpielerDaten(Reihe).Geld >= 0 Then Verfügbar = True
                    Case 2
                        For I = 1 To 31
                            If Besitz(I).Besitzer = Reihe Then Verfügbar = True
                        Next
                    Case 3
                        If SpielerDaten(Reihe).Gutschein <> 0 Then Verfügbar = True
                End Select
            Loop Until Verfügbar = True Or Versuch = 255
            ' After 255 failed draws the computer makes no offer at all.
            If Versuch = 255 Then Exit Sub
            Verfügbar = False
            Versuch = 0
            ' Same draw as above, applied to what the partner can give. This ensures the field
            ' loops further down find a partner-owned field when Art2 = 2.
            Do
                Art2 = Zufallszahl(1, 3)
                Versuch = Versuch + 1
                Select Case Art2
                    Case 1
                        If SpielerDaten(SpielerNr).Geld >= 0 Then Verfügbar = True
                    Case 2
                        For I = 1 To 31
                            If Besitz(I).Besitzer = SpielerNr Then Verfügbar = True
                        Next
                    Case 3
                        If SpielerDaten(SpielerNr).Gutschein <> 0 Then Verfügbar = True
                End Select
            Loop Until Verfügbar = True Or Versuch = 255
            If Versuch = 255 Then Exit Sub
        End If
        ' Money for money is refused outright. Inflation is not raised, because the increment sits
        ' in this Else branch.
        If Art1 = 1 And Art2 = 1 Then
            If Reihe <= Spieler Then
                MsgBox("Der Handel »Geld ↔ Geld« ist nicht möglich.")
            End If
        Else
            If Art1 = 1 And Art2 = 2 Then
                If Reihe <= Spieler Then
                    ' A human buyer must have picked a field in ListBox2.
                    If Grundstück2 = 0 Then Exit Sub
                Else
                    ' Draws until it hits a field of the partner. Art2 = 2 was only chosen if such
                    ' a field exists, so the loop can end.
                    Do
                        Grundstück2 = Zufallszahl(1, 31)
                    Loop Until Besitz(Grundstück2).Besitzer = SpielerNr
                    ' A computer buyer offers exactly the list price. For example, field 10 at
                    ' Inflation 5 costs 10 × 105 = 1050. It drops the offer if it cannot pay.
                    Geld1 = Grundstück2 * (100 + Inflation)
                    If Geld1 > SpielerDaten(Reihe).Geld Then Exit Sub
                End If
                If SpielerNr <= Spieler Then
                    Antwort = MsgBox(SpielerDaten(Reihe).Name & " bietet " & SpielerDaten(SpielerNr).Name & " folgenden Handel an " & vbCrLf & "Bietet: " & Geld1 & " €" & vbCrLf & "Möchte: " & Geschäftsname(Grundstück2) & vbCrLf & "Gehen Sie auf diesen Vorschlag ein?", vbYesNo)
                Else
                    ' And binds tighter than Or. A computer seller therefore accepts either when
                    ' it is paid at least the list price and owns under 66 % of the field's group,
                    ' or whenever its own cash is negative.
                    If Geld1 >= Grundstück2 * (100 + Inflation) And MonopolProzent(Grundstück2, SpielerNr) < 66 Or SpielerDaten(SpielerNr).Geld < 0 Then
                        Antwort = vbYes
                    Else
                        Antwort = vbNo
                    End If
                End If
                If Antwort = vbYes Then
                    If Reihe <= Spieler Then MsgBox(SpielerDaten(SpielerNr).Name & " geht auf den Handel ein.")
                    ' Ownership passes to Reihe and the money moves from Reihe to the partner. The
                    ' same amount is recorded with opposite signs in each side's GKauf entry and
                    ' as spending or income in Diagramm.
                    Besitz(Grundstück2).Besitzer = Reihe
                    SpielerDaten(Reihe).Geld -= Geld1
                    Billianz(Reihe * 3).GKauf += Geld1
                    Diagramm(Reihe * 13).MAusgaben += Geld1
                    Diagramm(Reihe * 13).JAusgaben += Geld1
                    SpielerDaten(SpielerNr).Geld += Geld1
                    Billianz(SpielerNr * 3).GKauf -= Geld1
                    Diagramm(SpielerNr * 13).MEinkommen += Geld1
                    Diagramm(SpielerNr * 13).JEinkommen += Geld1

                Else
                    If Reihe <= Spieler Then
                        Begründung = ""
                        If SpielerNr > Spieler Then
                            ' The reason mirrors the rule above. A share of 0 to 65 means the
                            ' price was too low, and 67 (two of three fields) or 100 means the
                            ' computer is keeping its group.
                            Select Case MonopolProzent(Grundstück2, SpielerNr)
                                Case 0 To 65
                                    Begründung = Begründung & vbCrLf & "Grund: " & SpielerDaten(SpielerNr).Name & " möchte mindestens " & Grundstück2 * (101 + Inflation) & " €."
                                Case 66 To 99
                                    Begründung = Begründung & vbCrLf & "Grund: " & SpielerDaten(SpielerNr).Name & " sammelt auf ein Monopol."
                                Case 100
                                    Begründung = Begründung & vbCrLf & "Grund: " & SpielerDaten(SpielerNr).Name & " möchte sein Monopol nicht aufgeben."
                            End Select
                        End If
                        MsgBox(SpielerDaten(SpielerNr).Name & " lehnt den Handel ab." & Begründung)
                    End If
                End If
            End If
            If Art1 = 1 And Art2 = 3 Then
                If Reihe <= Spieler Then
                    ' A human can only ask for a voucher if the partner holds at least one.
                    If SpielerDaten(SpielerNr).Gutschein = 0 Then Exit Sub
                Else
                    ' Geld1 is an Integer, so the product is rounded. At Inflation 0 the offer is
                    ' 34.
                    Geld1 = 0.34285714285714286 * (100 + Inflation)
                    If Geld1 > SpielerDaten(Reihe).Geld Then Exit Sub
                End If
                If SpielerNr <= Spieler Then
                    Antwort = MsgBox(SpielerDaten(Reihe).Name & " bietet " & SpielerDaten(SpielerNr).Name & " folgenden Handel an " & vbCrLf & "Bietet: " & Geld1 & " €" & vbCrLf & "Möchte: Einkaufsgutschein" & vbCrLf & "Gehen Sie auf diesen Vorschlag ein?", vbYesNo)
                Else
                    ' A computer seller wants at least 9.6 × (100 + Inflation), which is 960 at
                    ' Inflation 0. It accepts any lower offer only while its own cash is negative.
                    If Geld1 >= 9.6 * (100 + Inflation) Or SpielerDaten(SpielerNr).Geld < 0 Then
                        Antwort = vbYes
                    Else
                        Antwort = vbNo
                    End If
                End If
                If Antwort = vbYes Then
                    If Reihe <= Spieler Then MsgBox(SpielerDaten(SpielerNr).Name & " geht auf den Handel ein.")
                    ' One voucher goes to Reihe and the money to the partner, with both sides
                    ' booked under Sonst.
                    SpielerDaten(Reihe).Gutschein += 1
                    SpielerDaten(SpielerNr).Gutschein -= 1
                    SpielerDaten(Reihe).Geld -= Geld1
                    Billianz(Reihe * 3).Sonst -= Geld1
                    Diagramm(Reihe * 13).MAusgaben += Geld1
                    Diagramm(Reihe * 13).JAusgaben += Geld1
                    SpielerDaten(SpielerNr).Geld += Geld1
                    Billianz(SpielerNr * 3).Sonst += Geld1
                    Diagramm(SpielerNr * 13).MEinkommen += Geld1
                    Diagramm(SpielerNr * 13).JEinkommen += Geld1
                Else
                    If Reihe <= Spieler Then
                        Begründung = ""
                        If SpielerNr > Spieler Then
                            ' Tells the human the computer's minimum, computed with 101 instead of
                            ' 100, as in the other refusal messages.
                            Begründung = Begründung & vbCrLf & "Grund: " & SpielerDaten(SpielerNr).Name & " möchte mindestens " & 9.6 * (101 + Inflation) & " €."
                        End If
                        MsgBox(SpielerDaten(SpielerNr).Name & " lehnt den Handel ab." & Begründung)
                    End If
                End If
            End If
            If Art1 = 2 And Art2 = 1 Then
                If Reihe <= Spieler Then
                    ' A human seller must have picked one of their own fields in ListBox1.
                    If Grundstück1 = 0 Then Exit Sub
                Else
                    ' The computer picks one of its own fields and asks the list price. It does
                    ' not sell a field from a group it holds 66 % or more of.
                    Do
                        Grundstück1 = Zufallszahl(1, 31)
                    Loop Until Besitz(Grundstück1).Besitzer = Reihe
                    Geld2 = Grundstück1 * (100 + Inflation)
                    If MonopolProzent(Grundstück1, Reihe) >= 66 Then Exit Sub
                End If
                If SpielerNr <= Spieler Then
                    Antwort = MsgBox(SpielerDaten(Reihe).Name & " bietet " & SpielerDaten(SpielerNr).Name & " folgenden Handel an " & vbCrLf & "Bietet: " & Geschäftsname(Grundstück1) & vbCrLf & "Möchte: " & Geld2 & " €" & vbCrLf & "Gehen Sie auf diesen Vorschlag ein?", vbYesNo)
                Else
                    ' A computer buyer's ceiling is the list price, raised by about 1.618 when it
                    ' already holds at least 66 % of the field's group. For example, at Inflation
                    ' 0 a buyer owning two of fields 11–13 values field 13 at 1300 × 1.618 ≈ 2103
                    ' after Integer rounding.
                    Wert = Grundstück1 * (100 + Inflation)
                    If MonopolProzent(Grundstück1, SpielerNr) >= 66 Then Wert *= (Sqrt(5) + 1) / 2
                    If Geld2 <= Wert And SpielerDaten(SpielerNr).Geld >= Geld2 Then
                        Antwort = vbYes
                    Else
                        Antwort = vbNo
                    End If
                End If
                If Antwort = vbYes Then
                    If Reihe <= Spieler Then MsgBox(SpielerDaten(SpielerNr).Name & " geht auf den Handel ein.")
                    ' The field goes to the partner, and the money goes from the partner to Reihe,
                    ' booked in GKauf and Diagramm with the signs reversed from the buying case.
                    Besitz(Grundstück1).Besitzer = SpielerNr
                    SpielerDaten(Reihe).Geld += Geld2
                    Billianz(Reihe * 3).GKauf -= Geld2
                    Diagramm(Reihe * 13).MEinkommen += Geld2
                    Diagramm(Reihe * 13).JEinkommen += Geld2
                    SpielerDaten(SpielerNr).Geld -= Geld2
                    Billianz(SpielerNr * 3).GKauf += Geld2
                    Diagramm(SpielerNr * 13).MAusgaben += Geld2
                    Diagramm(SpielerNr * 13).JAusgaben += Geld2
                Else
                    If Reihe <= Spieler Then
                        Begründung = ""
                        If SpielerNr > Spieler Then
                            ' Wert is only computed for computer partners, which is the only case
                            ' that reaches this check.
                            If Geld2 > Wert Then
                                Begründung = Begründung & vbCrLf & "Grund: " & SpielerDaten(SpielerNr).Name & " möchte maximal " & Wert & " € ausgeben."
                            Else
                                If SpielerDaten(SpielerNr).Geld < Geld2 Then Begründung = Begründung & vbCrLf & "Grund: " & SpielerDaten(SpielerNr).Name & " hat nicht genug Geld."
                            End If
                        End If
                        MsgBox(SpielerDaten(SpielerNr).Name & " lehnt den Handel ab." & Begründung)
                    End If
                End If
            End If
            If Art1 = 2 And Art2 = 2 Then
                If Reihe <= Spieler Then
                    ' A human needs a field selected in both lists.
                    If Grundstück1 = 0 Or Grundstück2 = 0 Then Exit Sub
                Else
                    Do
                        Grundstück1 = Zufallszahl(1, 31)
                    Loop Until Besitz(Grundstück1).Besitzer = Reihe
                    Do
                        Grundstück2 = Zufallszahl(1, 31)
                    Loop Until Besitz(Grundstück2).Besitzer = SpielerNr
                    ' Both random fields are drawn first, then the offer is dropped if Reihe would
                    ' be breaking up a group it holds 66 % or more of.
                    If MonopolProzent(Grundstück1, Reihe) >= 66 Then Exit Sub
                End If
                ' In a swap these values are only compared; no money changes hands.
                Geld1 = Grundstück1 * (100 + Inflation)
                Geld2 = Grundstück2 * (100 + Inflation)
                If SpielerNr <= Spieler Then
                    Antwort = MsgBox(SpielerDaten(Reihe).Name & " bietet " & SpielerDaten(SpielerNr).Name & " folgenden Handel an " & vbCrLf & "Bietet: " & Geschäftsname(Grundstück1) & vbCrLf & "Möchte: " & Geschäftsname(Grundstück2) & vbCrLf & "Gehen Sie auf diesen Vorschlag ein?", vbYesNo)
                Else
                    ' The computer partner accepts if the offered field, boosted by about 1.618
                    ' when the partner already holds 66 % or more of its group, is worth at least
                    ' the field it gives up, and it holds under 66 % of that field's group. For
                    ' example, at Inflation 0, offering field 20 (2000) for field 12 (1200) is
                    ' accepted unless the partner holds two or more of fields 11–13.
                    If MonopolProzent(Grundstück1, SpielerNr) >= 66 Then Geld1 *= (Sqrt(5) + 1) / 2
                    If Geld1 >= Geld2 And MonopolProzent(Grundstück2, SpielerNr) < 66 Then
                        Antwort = vbYes
                    Else
                        Antwort = vbNo
                    End If
                End If
                If Antwort = vbYes Then
                    If Reihe <= Spieler Then MsgBox(SpielerDaten(SpielerNr).Name & " geht auf den Handel ein.")
                    Besitz(Grundstück1).Besitzer = SpielerNr
                    Besitz(Grundstück2).Besitzer = Reihe
                Else
                    If Reihe <= Spieler Then
                        Begründung = ""
                        If SpielerNr > Spieler Then
                            ' Geld1 here may already include the 1.618 boost, so the stated
                            ' maximum reflects the partner's valuation.
                            If Geld2 > Geld1 Then
                                Begründung = Begründung & vbCrLf & "Grund: " & SpielerDaten(SpielerNr).Name & " möchte ein Geschäft im Wert von maximal " & Geld1 & " € abgeben."
                            Else
                                If MonopolProzent(Grundstück2, SpielerNr) >= 66 And MonopolProzent(Grundstück2, SpielerNr) < 100 Then
                                    Begründung = Begründung & vbCrLf & "Grund: " & SpielerDaten(SpielerNr).Name & " sammelt auf ein Monopol."
                                Else
                                    If MonopolProzent(Grundstück2, SpielerNr) = 100 Then Begründung = Begründung & vbCrLf & "Grund: " & SpielerDaten(SpielerNr).Name & " möchte sein Monopol nicht aufgeben."
                                End If
                            End If
                        End If
                        MsgBox(SpielerDaten(SpielerNr).Name & " lehnt den Handel ab." & Begründung)
                    End If
                End If
            End If
            If Art1 = 2 And Art2 = 3 Then
                If Reihe <= Spieler Then
                    ' A human must have picked a field, and the partner must hold a voucher.
                    If Grundstück1 = 0 Or SpielerDaten(SpielerNr).Gutschein = 0 Then Exit Sub
                Else
                    Do
                        Grundstück1 = Zufallszahl(1, 31)
                    Loop Until Besitz(Grundstück1).Besitzer = Reihe
                    If MonopolProzent(Grundstück1, Reihe) >= 66 Then Exit Sub
                End If
                ' The voucher is valued at 9.6 × (100 + Inflation). At Inflation 0, field 10
                ' (1000) buys it but field 9 (900) does not, unless the partner's group bonus
                ' lifts 900 to 1456.
                Geld1 = Grundstück1 * (100 + Inflation)
                Geld2 = 9.6 * (100 + Inflation)
                If SpielerNr <= Spieler Then
                    Antwort = MsgBox(SpielerDaten(Reihe).Name & " bietet " & SpielerDaten(SpielerNr).Name & " folgenden Handel an " & vbCrLf & "Bietet: " & Geschäftsname(Grundstück1) & vbCrLf & "Möchte: Einkaufsgutschein" & vbCrLf & "Gehen Sie auf diesen Vorschlag ein?", vbYesNo)
                Else
                    If MonopolProzent(Grundstück1, SpielerNr) >= 66 Then Geld1 *= (Sqrt(5) + 1) / 2
                    If Geld1 >= Geld2 Then
                        Antwort = vbYes
                    Else
                        Antwort = vbNo
                    End If
                End If
                If Antwort = vbYes Then
                    If Reihe <= Spieler Then MsgBox(SpielerDaten(SpielerNr).Name & " geht auf den Handel ein.")
                    ' One voucher goes from the partner to Reihe, and the field goes to the
                    ' partner. No money is booked.
                    SpielerDaten(Reihe).Gutschein += 1
                    SpielerDaten(SpielerNr).Gutschein -= 1
                    Besitz(Grundstück1).Besitzer = SpielerNr
                Else
                    If Reihe <= Spieler Then
                        Begründung = ""
                        If SpielerNr > Spieler Then
                            ' The test compares against 3100, independent of Inflation. It holds
                            ' while Inflation is at most 222, since 9.6 × 322 = 3091.2.
                            If 9.6 * (100 + Inflation) <= 3100 Then
                                Begründung = Begründung & vbCrLf & "Grund: " & SpielerDaten(SpielerNr).Name & " möchte ein Geschäft im Wert von mindestens " & 9.6 * (101 + Inflation) & " €."
                            Else
                                Begründung = Begründung & vbCrLf & "Grund: Es gibt kein Geschäft, das mindestens " & 9.6 * (101 + Inflation) & " € wert ist."
                            End If
                        End If
                        MsgBox(SpielerDaten(SpielerNr).Name & " lehnt den Handel ab." & Begründung)
                    End If
                End If
            End If
            If Art1 = 3 And Art2 = 1 Then
                If Reihe <= Spieler Then
                    ' For a human seller, Geld2 comes from NumericUpDown2 as read above.
                    If SpielerDaten(Reihe).Gutschein = 0 Then Exit Sub
                Else
                    ' The asking price is 960 at Inflation 0. From Inflation 94 on it exceeds the
                    ' computer buyer's 1860 limit, because 9.6 × 194 = 1862.4.
                    Geld2 = 9.6 * (100 + Inflation)
                End If
                If SpielerNr <= Spieler Then
                    Antwort = MsgBox(SpielerDaten(Reihe).Name & " bietet " & SpielerDaten(SpielerNr).Name & " folgenden Handel an " & vbCrLf & "Bietet: Einkaufsgutschein" & vbCrLf & "Möchte: " & Geld2 & " €" & vbCrLf & "Gehen Sie auf diesen Vorschlag ein?", vbYesNo)
                Else
                    ' A computer buyer pays at most 1860 € for a voucher, regardless of Inflation,
                    ' and only with the cash for it.
                    If Geld2 <= 1860 And SpielerDaten(SpielerNr).Geld >= Geld2 Then
                        Antwort = vbYes
                    Else
                        Antwort = vbNo
                    End If
                End If
                If Antwort = vbYes Then
                    If Reihe <= Spieler Then MsgBox(SpielerDaten(SpielerNr).Name & " geht auf den Handel ein.")
                    ' One voucher goes to the partner and the money to Reihe, booked under Sonst
                    ' with the signs reversed from the voucher purchase above.
                    SpielerDaten(Reihe).Gutschein -= 1
                    SpielerDaten(SpielerNr).Gutschein += 1
                    SpielerDaten(Reihe).Geld += Geld2
                    Billianz(Reihe * 3).Sonst += Geld2
                    Diagramm(Reihe * 13).MEinkommen += Geld2
                    Diagramm(Reihe * 13).JEinkommen += Geld2
                    SpielerDaten(SpielerNr).Geld -= Geld2
                    Billianz(SpielerNr * 3).Sonst -= Geld2
                    Diagramm(SpielerNr * 13).MAusgaben += Geld2
                    Diagramm(SpielerNr * 13).JAusgaben += Geld2
                Else
                    If Reihe <= Spieler Then
                        Begründung = ""
                        If SpielerNr > Spieler Then
                            ' If the price is within 1860, the refusal came from lack of cash, and
                            ' no reason line is added.
                            If Geld2 > 1860 Then
                                Begründung = Begründung & vbCrLf & "Grund: " & SpielerDaten(SpielerNr).Name & " möchte maximal 1860 € ausgeben."
                            End If
                        End If
                        MsgBox(SpielerDaten(SpielerNr).Name & " lehnt den Handel ab." & Begründung)
                    End If
                End If
            End If
            If Art1 = 3 And Art2 = 2 Then
                If Reihe <= Spieler Then
                    ' A human needs a partner field selected and at least one voucher of their
                    ' own.
                    If Grundstück2 = 0 Or SpielerDaten(Reihe).Gutschein = 0 Then Exit Sub
                Else
                    Do
                        Grundstück2 = Zufallszahl(1, 31)
                    Loop Until Besitz(Grundstück2).Besitzer = SpielerNr
                End If
                If SpielerNr <= Spieler Then
                    Antwort = MsgBox(SpielerDaten(Reihe).Name & " bietet " & SpielerDaten(SpielerNr).Name & " folgenden Handel an " & vbCrLf & "Bietet: Einkaufsgutschein" & vbCrLf & "Möchte: " & Geschäftsname(Grundstück2) & vbCrLf & "Gehen Sie auf diesen Vorschlag ein?", vbYesNo)
                Else
                    ' The field is valued at its number × 100, without Inflation. A computer
                    ' therefore gives fields 1 to 18 for a voucher (18 × 100 = 1800 ≤ 1860), and
                    ' only when it holds under 66 % of the group.
                    If Grundstück2 * 100 <= 1860 And MonopolProzent(Grundstück2, SpielerNr) < 66 Then
                        Antwort = vbYes
                    Else
                        Antwort = vbNo
                    End If
                End If
                If Antwort = vbYes Then
                    If Reihe <= Spieler Then MsgBox(SpielerDaten(SpielerNr).Name & " geht auf den Handel ein.")
                    ' The voucher goes from Reihe to the partner, and the field goes to Reihe. No
                    ' money moves.
                    SpielerDaten(Reihe).Gutschein -= 1
                    SpielerDaten(SpielerNr).Gutschein += 1
                    Besitz(Grundstück2).Besitzer = Reihe
                Else
                    If Reihe <= Spieler Then
                        Begründung = ""
                        If SpielerNr > Spieler Then
                            If Grundstück2 * 100 > 1860 Then
                                Begründung = Begründung & vbCrLf & "Grund: " & SpielerDaten(SpielerNr).Name & " möchte ein Geschäft im Wert von maximal 1860 € abgeben."
                            Else
                                If MonopolProzent(Grundstück2, SpielerNr) >= 66 And MonopolProzent(Grundstück2, SpielerNr) < 100 Then
                                    Begründung = Begründung & vbCrLf & "Grund: " & SpielerDaten(SpielerNr).Name & " sammelt auf ein Monopol."
                                Else
                                    If MonopolProzent(Grundstück2, SpielerNr) = 100 Then Begründung = Begründung & vbCrLf & "Grund: " & SpielerDaten(SpielerNr).Name & " möchte sein Monopol nicht aufgeben."
                                End If
                            End If
                        End If
                        MsgBox(SpielerDaten(SpielerNr).Name & " lehnt den Handel ab." & Begründung)
                    End If
                End If
            End If
            ' All combinations except money↔money and voucher↔voucher reach the Inflation
            ' increment, refused trades included. The display is then refreshed.
            If Art1 = 3 And Art2 = 3 Then
                If Reihe <= Spieler Then
                    MsgBox("Der Handel »Einkaufsgutschein ↔ Einkaufsgutschein« ist nicht möglich.")
                End If
            Else
                Inflation += 1
                SpielerdatenAnzeigen()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the share of FeldNr's group that SpielerNr owns. Fields form fixed groups of two or
    ''' three consecutive numbers. Pairs give 0, 50 or 100. For triples, Anzahl × 100 / 3 is rounded
    ''' to the Integer result: 0, 33, 67 or 100. The callers' 66 threshold therefore means owning
    ''' both fields of a pair or at least two of a triple. A field number outside 1 to 31 matches no
    ''' case and returns 0.
    ''' </summary>
    Function MonopolProzent(FeldNr As Integer, SpielerNr As Integer) As Integer
        Dim Anzahl = 0
        Select Case FeldNr
            Case 1, 2 : For I = 1 To 2
                    If Besitz(I).Besitzer = SpielerNr Then Anzahl += 1
                Next : MonopolProzent = Anzahl * 50
            Case 3, 4, 5 : For I = 3 To 5
                    If Besitz(I).Besitzer = SpielerNr Then Anzahl += 1
                Next : MonopolProzent = Anzahl * 100 / 3
            Case 6, 7, 8 : For I = 6 To 8
                    If Besitz(I).Besitzer = SpielerNr Then Anzahl += 1
                Next : MonopolProzent = Anzahl * 100 / 3
            Case 9, 10 : For I = 9 To 10
                    If Besitz(I).Besitzer = SpielerNr Then Anzahl += 1
                Next : MonopolProzent = Anzahl * 50
            Case 11, 12, 13 : For I = 11 To 13
                    If Besitz(I).Besitzer = SpielerNr Then Anzahl += 1
                Next : MonopolProzent = Anzahl * 100 / 3
            Case 14, 15 : For I = 14 To 15
                    If Besitz(I).Besitzer = SpielerNr Then Anzahl += 1
                Next : MonopolProzent = Anzahl * 50
            Case 16, 17, 18 : For I = 16 To 18
                    If Besitz(I).Besitzer = SpielerNr Then Anzahl += 1
                Next : MonopolProzent = Anzahl * 100 / 3
            Case 19, 20 : For I = 19 To 20
                    If Besitz(I).Besitzer = SpielerNr Then Anzahl += 1
                Next : MonopolProzent = Anzahl * 50
            Case 21, 22, 23 : For I = 21 To 23
                    If Besitz(I).Besitzer = SpielerNr Then Anzahl += 1
                Next : MonopolProzent = Anzahl * 100 / 3
            Case 24, 25 : For I = 24 To 25
                    If Besitz(I).Besitzer = SpielerNr Then Anzahl += 1
                Next : MonopolProzent = Anzahl * 50
            Case 26, 27, 28 : For I = 26 To 28
                    If Besitz(I).Besitzer = SpielerNr Then Anzahl += 1
                Next : MonopolProzent = Anzahl * 100 / 3
            Case 29, 30, 31 : For I = 29 To 31
                    If Besitz(I).Besitzer = SpielerNr Then Anzahl += 1
                Next : MonopolProzent = Anzahl * 100 / 3
        End Select
    End Function
End Class
