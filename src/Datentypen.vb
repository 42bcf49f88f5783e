' Die Datentypen, von denen Hauptfenster seine Felder (Arrays) anlegt.

Public Structure tSpielerDaten
    Dim Name As String
    Dim Geld As Integer
    ''' <summary>
    ''' Board field of the figure; a value above 31 marks the player as finished for the month.
    ''' </summary>
    Dim Feld As Integer
    Dim Neigung As Single
    Dim Ausgeschieden As Boolean
    Dim Warnung As Boolean
    ''' <summary>
    ''' Count of vouchers; each one waives one rent and is decremented when used.
    ''' </summary>
    Dim Gutschein As Integer
    ''' <summary>
    ''' Compared by its start with the day-and-month text built for the landing field.
    ''' </summary>
    Dim GDatum As String
End Structure

Public Structure tBesitz
    ' 0 = Bank, sonst der Platz des Besitzers
    Dim Besitzer As Integer
    ' 0 = Geschäft, 1 = Ereignisfeld, 2 = Feiertagsfeld
    Dim Status As Integer
End Structure

Public Structure tDiagramm
    Dim Monat As Integer
    Dim Jahr As Integer
    Dim MAusgaben As Integer
    Dim MEinkommen As Integer
    Dim JAusgaben As Integer
    Dim JEinkommen As Integer
End Structure

Public Structure tBillianz
    Dim Einnahmen As Integer
    Dim EKauf As Integer
    Dim GKauf As Integer
    Dim Sonst As Integer
    Dim Summe As Integer
    Dim Unterhalt As Integer
End Structure

Public Structure tStatistikDaten
    Dim GBesucher As Integer
    Dim SBesucher As Integer
    Dim GProfit As Integer
    Dim SProfit As Integer
End Structure
