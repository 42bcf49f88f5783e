Imports System.IO
Imports System.Reflection

''' <summary>
''' Ein schlichter Testlauf: ruft jede geteilte Methode "Test…" auf, beantwortet die modalen Dialoge
''' und Meldungen, die der Test erwartet, und schreibt am Ende "N passed, N failed".
''' </summary>
Module Testlauf
    ''' <summary>
    ''' Pending answers as (form name, action) pairs, each used for one dialog only; the earliest
    ''' added match wins.
    ''' </summary>
    Private ReadOnly Erwartet As New List(Of Tuple(Of String, Action(Of Form)))
    ''' <summary>
    ''' Dialogs already logged, so a dialog that stays open over several ticks is recorded and
    ''' answered once; it is removed when hidden, so showing it again counts anew.
    ''' </summary>
    Private ReadOnly Beantwortet As New HashSet(Of Form)
    ''' <summary>Was sich während eines Tests gezeigt hat: "Formular: Text".</summary>
    Public ReadOnly Gezeigt As New List(Of String)
    ''' <summary>
    ''' A UI timer only ticks while messages are pumped, which happens in Warte's DoEvents or inside
    ''' a modal dialog's own loop.
    ''' </summary>
    Private WithEvents Uhr As New Timer With {.Interval = 20}

    ''' <summary>Der nächste modale Dialog dieses Namens (Formularname, oder "MsgBox") bekommt diese Antwort.</summary>
    Sub Antworte(Formular As String, Antwort As Action(Of Form))
        Erwartet.Add(Tuple.Create(Formular, Antwort))
    End Sub

    Sub Antworte(Formular As String, Ergebnis As DialogResult)
        Antworte(Formular, Sub(f) f.DialogResult = Ergebnis)
    End Sub

    Function Unbeantwortet() As Integer
        Return Erwartet.Count
    End Function

    Function Name(f As Form) As String
        ' The message box form's type name, "MessageBoxForm", is mapped to "MsgBox", the key used
        ' by Antworte and in Gezeigt.
        Return If(f.GetType().Name = "MessageBoxForm", "MsgBox", f.GetType().Name)
    End Function

    Function MeldungsText(f As Form) As String
        If Name(f) <> "MsgBox" Then Return f.Text
        ' The message text lives in the non-public field msgbox_text, so the result reads
        ' "caption: text", e.g. "Registrierung: Das Passwort ist nicht gültig.".
        Dim Feld As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return f.Text & ": " & CStr(Feld.GetValue(f))
    End Function

    Private Sub Uhr_Tick(sender As Object, e As EventArgs) Handles Uhr.Tick
        ' Iterates over a copy because answering a dialog can close forms while the loop runs.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Not f.Modal OrElse Beantwortet.Contains(f) Then Continue For
            If Beantwortet.Add(f) Then AddHandler f.VisibleChanged, Sub(s, a) If Not f.Visible Then Beantwortet.Remove(f)
            Gezeigt.Add(Name(f) & ": " & MeldungsText(f))
            Dim Antwort = Erwartet.Find(Function(a) a.Item1 = Name(f))
            If Antwort IsNot Nothing Then
                ' The answer is removed before it runs, so a second dialog with the same name
                ' needs its own answer.
                Erwartet.Remove(Antwort)
                ' Erst nach diesem Takt, damit eine Antwort selbst wieder einen Dialog öffnen darf
                f.BeginInvoke(Sub() Antwort.Item2.Invoke(f))
            Else
                ' Unerwartet: Meldungen werden bestätigt, Dialoge abgebrochen.
                f.DialogResult = If(Name(f) = "MsgBox", DialogResult.OK, DialogResult.Cancel)
            End If
        Next
    End Sub

    ''' <summary>Lässt die Nachrichtenschleife laufen, bis Bedingung gilt.</summary>
    Sub Warte(Bedingung As Func(Of Boolean), Optional Sekunden As Integer = 60)
        ' The deadline turns a hang into an exception, which Main counts as a failed test.
        Dim Ende As Date = Now.AddSeconds(Sekunden)
        Do Until Bedingung()
            If Now > Ende Then Throw New Exception("Zeitüberschreitung beim Warten")
            Application.DoEvents()
            ' The short sleep keeps the loop from spinning at full load between message checks.
            Threading.Thread.Sleep(2)
        Loop
    End Sub

    Sub Prüfe(Bedingung As Boolean, Meldung As String)
        If Not Bedingung Then Throw New Exception(Meldung)
    End Sub

    Sub Gleich(Erwartung As Object, Ist As Object, Meldung As String)
        ' Shared Equals also compares boxed values by type, so a boxed Integer 2 does not equal a
        ' boxed Long 2.
        If Not Equals(Erwartung, Ist) Then Throw New Exception(Meldung & ": erwartet " & CStr(Erwartung) & ", ist " & CStr(Ist))
    End Sub

    Function DatenPfad(Datei As String) As String
        Return Path.Combine(My.Application.Info.DirectoryPath, "data", Datei)
    End Function

    Private Sub Aufräumen(Karten As String)
        ' Mono hängt Meldungen als besessene Fenster an den Dialog, der sie zeigt; beim Beenden
        ' stolpert sonst dessen Finalisierer darüber.
        For Each Feld As FieldInfo In My.Forms.GetType().GetFields()
            ' Reading the My.Forms fields rather than the properties does not create forms that
            ' were never opened.
            Dim Dialog As Form = Feld.GetValue(My.Forms)
            If Dialog IsNot Nothing Then Array.ForEach(Dialog.OwnedForms, AddressOf Dialog.RemoveOwnedForm)
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Disposing the default instances makes My.Forms create fresh forms in the next test.
            f.Dispose()
        Next
        Erwartet.Clear()
        Gezeigt.Clear()
        For Each Datei As String In {"SaveGame.ini", "Statistik.ini", "ZeitGeld.ini"}
            ' Removes the save, statistics and registration files, so every test starts without
            ' them.
            File.Delete(DatenPfad(Datei))
        Next
        ' Restores the event card file, which Kartenstapel may have overwritten.
        File.WriteAllText(DatenPfad("ereigniskarten.ini"), Karten)
    End Sub

    <STAThread>
    Function Main(Args As String()) As Integer
        Console.OutputEncoding = New Text.UTF8Encoding(False)
        Dim Bestanden As Integer = 0, Fehler As Integer = 0
        Dim Karten As String = File.ReadAllText(DatenPfad("ereigniskarten.ini"))
        Uhr.Start()
        ' Finds every parameterless static method whose name starts with "Test", in any type,
        ' sorted by type and method name, so tests always run in the same order.
        Dim Tests = From t In GetType(Testlauf).Assembly.GetTypes()
                    From m In t.GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.DeclaredOnly)
                    Where m.Name.StartsWith("Test") And m.GetParameters().Length = 0
                    Order By t.Name, m.Name Select m
        For Each Test As MethodInfo In Tests
            ' An optional first argument runs only the tests whose names contain it.
            If Args.Length > 0 AndAlso Not Test.Name.Contains(Args(0)) Then Continue For
            Aufräumen(Karten)
            Try
                Test.Invoke(Nothing, Nothing)
                Bestanden += 1
                Console.WriteLine("ok     " & Test.Name)
            Catch ex As TargetInvocationException
                Fehler += 1
                Console.WriteLine("FEHLER " & Test.Name & ": " & ex.InnerException.Message)
                Console.WriteLine(ex.InnerException.StackTrace)
            End Try
        Next
        Aufräumen(Karten)
        Console.WriteLine(Bestanden & " passed, " & Fehler & " failed")
        ' The exit code is 0 only when no test failed.
        Return If(Fehler = 0, 0, 1)
    End Function
End Module
