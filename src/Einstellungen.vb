''' <summary>
''' Settings window whose only code closes it on Schließen_Button.
''' </summary>
Public Class Einstellungen
    Private Sub Schließen_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Schließen_Button.Click
        Me.Close()
    End Sub
End Class
