Imports System.IO
Imports System.Text

''' <summary>
''' Liest und schreibt Ini-Dateien wie die privaten Profildateien von Windows, aber in
''' verwaltetem Code, damit es auch unter Mono läuft. Sektionen und Schlüssel werden ohne
''' Rücksicht auf Groß- und Kleinschreibung verglichen; gelesen und geschrieben wird UTF-8.
''' </summary>
Public Class IniDatei
    ''' <summary>
    ''' Pfad must be set before any call. Every call reads the file afresh, so changing Pfad between
    ''' calls switches files.
    ''' </summary>
    Public Pfad As String

    Private Function Zeilen() As List(Of String)
        ' A missing file acts as an empty one: reads return Standard, and the first write creates
        ' the file.
        If File.Exists(Pfad) Then Return New List(Of String)(File.ReadAllLines(Pfad, Encoding.UTF8))
        Return New List(Of String)
    End Function

    Private Shared Function IstSektion(Zeile As String, Sektion As String) As Boolean
        Dim t As String = Trim(Zeile)
        ' The text between the brackets is trimmed, so "[ Spiel1 ]" matches "spiel1".
        Return t.StartsWith("[") AndAlso t.EndsWith("]") AndAlso
               String.Equals(Trim(Mid(t, 2, Len(t) - 2)), Trim(Sektion), StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>Gibt den Bereich (erste Zeile nach der Kopfzeile, Ende ausschließlich) der Sektion zurück, oder -1.</summary>
    Private Shared Function SektionSuchen(z As List(Of String), Sektion As String, ByRef Ende As Integer) As Integer
        ' Only the first matching header counts. The section runs up to the next line that starts
        ' with "[" or to the end of the file.
        For i As Integer = 0 To z.Count - 1
            If IstSektion(z(i), Sektion) Then
                Ende = i + 1
                Do While Ende < z.Count AndAlso Not Trim(z(Ende)).StartsWith("[")
                    Ende += 1
                Loop
                Return i
            End If
        Next
        Return -1
    End Function

    Private Shared Function SchlüsselSuchen(z As List(Of String), Von As Integer, Bis As Integer, Schlüssel As String) As Integer
        For i As Integer = Von To Bis - 1
            Dim p As Integer = InStr(z(i), "=")
            ' The key is whatever comes before the first "=". Lines without "=" are skipped, and
            ' the first matching key wins.
            If p > 0 AndAlso String.Equals(Trim(Left(z(i), p - 1)), Trim(Schlüssel), StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Public Function WertLesen(Sektion As String, Schlüssel As String, Standard As String, Länge As Integer) As String
        Dim z As List(Of String) = Zeilen()
        Dim Ende As Integer
        Dim s As Integer = SektionSuchen(z, Sektion, Ende)
        Dim Wert As String = Standard
        If s >= 0 Then
            Dim k As Integer = SchlüsselSuchen(z, s + 1, Ende, Schlüssel)
            ' The value is everything after the first "=", trimmed, so it can itself contain "=".
            If k >= 0 Then Wert = Trim(Mid(z(k), InStr(z(k), "=") + 1))
        End If
        ' Like a buffer of Länge characters, at most Länge - 1 are returned: 1024 gives up to
        ' 1023. Länge of 1 or less returns "".
        If Len(Wert) > Länge - 1 Then Wert = Left(Wert, Math.Max(Länge - 1, 0))
        Return Wert
    End Function

    Public Sub WertSchreiben(Sektion As String, Schlüssel As String, Wert As String)
        Dim z As List(Of String) = Zeilen()
        Dim Ende As Integer
        Dim s As Integer = SektionSuchen(z, Sektion, Ende)
        Dim Zeile As String = Schlüssel & "=" & Wert
        If s < 0 Then
            ' A new section is added at the end of the file.
            z.Add("[" & Sektion & "]")
            z.Add(Zeile)
        Else
            Dim k As Integer = SchlüsselSuchen(z, s + 1, Ende, Schlüssel)
            If k >= 0 Then
                z(k) = Zeile
            Else
                ' hinter der letzten nicht leeren Zeile der Sektion einfügen
                Do While Ende > s + 1 AndAlso Trim(z(Ende - 1)) = ""
                    Ende -= 1
                Loop
                ' For a section followed by two blank lines and then the next header, Ende steps
                ' back over the blanks. The new key therefore sits directly under the last entry,
                ' and the blanks stay in place.
                z.Insert(Ende, Zeile)
            End If
        End If
        ' The whole file is rewritten on every call, as UTF-8 without a byte order mark.
        File.WriteAllLines(Pfad, z, New UTF8Encoding(False))
    End Sub

    Public Sub SektionLöschen(Sektion As String)
        Dim z As List(Of String) = Zeilen()
        Dim Ende As Integer
        Dim s As Integer = SektionSuchen(z, Sektion, Ende)
        If s < 0 Then Exit Sub
        ' This removes the header together with every line up to the next header, including
        ' trailing blank lines.
        z.RemoveRange(s, Ende - s)
        File.WriteAllLines(Pfad, z, New UTF8Encoding(False))
    End Sub
End Class
