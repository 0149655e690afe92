''' <summary>
''' Textfunktionen für Hauptfenster und Einkauf.
''' </summary>
Public Module Funktionen
    ''' <summary>
    ''' Gibt Text ohne die Anzahl Zeichen ab der Stelle Start (ab 1 gezählt) zurück.
    ''' </summary>
    Public Function ZeichenLöschen(ByVal Text As String, ByVal Start As Integer, ByVal Anzahl As Integer) As String
        Return Left(Text, Start - 1) & Mid(Text, Start + Anzahl)
    End Function

    ''' <summary>
    ''' Gibt an, ob der Text eine Zahl ist.
    ''' </summary>
    Public Function ZahlWert(ByVal Text As String) As Boolean
        Return IsNumeric(Text)
    End Function
End Module
