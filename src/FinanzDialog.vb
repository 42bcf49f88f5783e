Public Class FinanzDialog
    ' Button7_Click im Hauptfenster füllt die drei Monatsspalten Label7 … Label24 und ihre Köpfe Label25 … Label27.
End Class
