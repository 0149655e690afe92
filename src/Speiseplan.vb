Public Class Speiseplan
    Public DateiName As String = ""
    Public Speise(28) As TextBox
    Public Datumsfelder(7) As Label
    Public Nahrung(7) As PictureBox
    Public SpeiseIndex As Integer
    Public Sub Rückgängig()
    End Sub
    Public Sub Wiederholen()
    End Sub
End Class
