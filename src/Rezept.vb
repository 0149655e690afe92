Public Class Rezept
    Public Dateiname As String = ""
    Public Bild As String = ""
    Public SchrittAnzahl As Integer
    Public Schritte(99) As TextBox
    Public SchrittZahlen(99) As Label
    Public EingabeFeld As Integer
    Public Sub Rückgängig()
    End Sub
    Public Sub Wiederholen()
    End Sub
End Class
