Public Class GeschäftWahl
    ' Label1 stellt die Frage, ListBox1 hält die Geschäfte "#n - Name", die der Aufrufer einträgt.
End Class
