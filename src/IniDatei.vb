''' <summary>
''' Liest und schreibt INI-Dateien ([Sektion], Schlüssel=Wert). Sektionen und Schlüssel werden
''' ohne Rücksicht auf Groß- und Kleinschreibung verglichen. Jeder Aufruf geht an die Datei, auf
''' die Pfad zuletzt gesetzt wurde.
''' </summary>
Public Class IniDatei
    Public Pfad As String

    ''' <summary>
    ''' Gibt den Wert des Schlüssels zurück, höchstens Länge - 1 Zeichen, oder Standard, wenn Datei,
    ''' Sektion oder Schlüssel fehlen.
    ''' </summary>
    Public Function WertLesen(ByVal Sektion As String, ByVal Schlüssel As String, ByVal Standard As String, ByVal Länge As Integer) As String
        Dim Wert As String = Standard
        Dim Zeilen As List(Of String) = ZeilenLesen()
        Dim Von As Integer = SektionSuchen(Zeilen, Sektion)
        If Von >= 0 Then
            Dim Zeile As Integer = SchlüsselSuchen(Zeilen, Von, Schlüssel)
            If Zeile >= 0 Then Wert = Mid(Zeilen(Zeile), InStr(Zeilen(Zeile), "=") + 1).Trim()
        End If
        If Len(Wert) > Länge - 1 Then Wert = Left(Wert, Länge - 1)
        Return Wert
    End Function

    ''' <summary>
    ''' Setzt den Schlüssel auf Wert. Fehlen Datei oder Sektion, werden sie angelegt.
    ''' </summary>
    Public Sub WertSchreiben(ByVal Sektion As String, ByVal Schlüssel As String, ByVal Wert As Object)
        Dim Zeilen As List(Of String) = ZeilenLesen()
        Dim Eintrag As String = Schlüssel & "=" & CStr(Wert)
        Dim Von As Integer = SektionSuchen(Zeilen, Sektion)
        If Von < 0 Then
            Zeilen.Add("[" & Sektion & "]")
            Zeilen.Add(Eintrag)
        Else
            Dim Zeile As Integer = SchlüsselSuchen(Zeilen, Von, Schlüssel)
            If Zeile >= 0 Then
                Zeilen(Zeile) = Eintrag
            Else
                ' Hinter der letzten nicht leeren Zeile der Sektion einfügen.
                Dim Ende As Integer = Von
                For I As Integer = Von + 1 To Zeilen.Count - 1
                    If Zeilen(I).Trim().StartsWith("[") Then Exit For
                    If Zeilen(I).Trim() <> "" Then Ende = I
                Next I
                Zeilen.Insert(Ende + 1, Eintrag)
            End If
        End If
        IO.File.WriteAllLines(Pfad, Zeilen)
    End Sub

    Private Function ZeilenLesen() As List(Of String)
        If IO.File.Exists(Pfad) Then Return New List(Of String)(IO.File.ReadAllLines(Pfad))
        Return New List(Of String)
    End Function

    ' Gibt die Zeile der Sektionsüberschrift zurück, oder -1.
    Private Function SektionSuchen(ByVal Zeilen As List(Of String), ByVal Sektion As String) As Integer
        For I As Integer = 0 To Zeilen.Count - 1
            If String.Equals(Zeilen(I).Trim(), "[" & Sektion & "]", StringComparison.OrdinalIgnoreCase) Then Return I
        Next I
        Return -1
    End Function

    ' Gibt die Zeile des Schlüssels in der Sektion ab Zeile Von zurück, oder -1.
    Private Function SchlüsselSuchen(ByVal Zeilen As List(Of String), ByVal Von As Integer, ByVal Schlüssel As String) As Integer
        For I As Integer = Von + 1 To Zeilen.Count - 1
            Dim Zeile As String = Zeilen(I).Trim()
            If Zeile.StartsWith("[") Then Exit For
            Dim Gleich As Integer = InStr(Zeile, "=")
            If Gleich > 0 AndAlso String.Equals(Left(Zeile, Gleich - 1).Trim(), Schlüssel, StringComparison.OrdinalIgnoreCase) Then Return I
        Next I
        Return -1
    End Function
End Class
