Public Class EreigniskartenDialog
    ' OK_Button nimmt die Karte an (OK), Button1 lehnt eine JE-Karte ab (Yes).
End Class
