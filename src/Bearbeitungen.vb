''' <summary>
''' Merkt sich für jedes beobachtete Eingabefeld die Texte vor jeder Änderung, damit Rückgängig
''' und Wiederholen im Hauptfenster die letzte Änderung eines Feldes zurücknehmen und wieder
''' herstellen können. Rezept und Speiseplan führen je einen solchen Verlauf; er zählt ab Starten,
''' damit das, was das Hauptfenster beim Öffnen einträgt, nicht als Änderung gilt.
''' </summary>
Public Class Bearbeitungen
    Private Letzter As New Dictionary(Of Control, String)
    Private Zurück As New Dictionary(Of Control, Stack(Of String))
    Private Vor As New Dictionary(Of Control, Stack(Of String))
    Private Setzen As Boolean
    Private Gestartet As Boolean

    Public Sub Beobachten(ByVal ParamArray Felder() As Control)
        For Each Feld As Control In Felder
            Letzter(Feld) = Feld.Text
            Zurück(Feld) = New Stack(Of String)
            Vor(Feld) = New Stack(Of String)
            AddHandler Feld.TextChanged, AddressOf Feld_TextChanged
        Next
    End Sub

    Public Sub Starten()
        Gestartet = True
    End Sub

    Private Sub Feld_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim Feld As Control = sender
        If Feld.Text = Letzter(Feld) Then Return
        ' Eine neue Änderung macht das Wiederholen der zurückgenommenen ungültig.
        If Gestartet AndAlso Not Setzen Then
            Zurück(Feld).Push(Letzter(Feld))
            Vor(Feld).Clear()
        End If
        Letzter(Feld) = Feld.Text
    End Sub

    Public Sub Rückgängig(ByVal Feld As Control)
        Umsetzen(Feld, Zurück(Feld), Vor(Feld))
    End Sub

    Public Sub Wiederholen(ByVal Feld As Control)
        Umsetzen(Feld, Vor(Feld), Zurück(Feld))
    End Sub

    Private Sub Umsetzen(ByVal Feld As Control, ByVal Von As Stack(Of String), ByVal Nach As Stack(Of String))
        If Von.Count = 0 Then Return
        Nach.Push(Feld.Text)
        Setzen = True
        Feld.Text = Von.Pop()
        Setzen = False
    End Sub
End Class
