''' <summary>
''' Registrierung: OK speichert E-Mail und Passwort in data\Einstellungen.ini, wo Timer1 im
''' Hauptfenster sie prüft. Abbrechen ändert nichts.
''' </summary>
Public Class LoginForm1
    Dim Ini As New IniDatei

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Ini.Pfad = My.Application.Info.DirectoryPath & "\data\Einstellungen.ini"
        Ini.WertSchreiben("Einstellungen", "E-Mail", UsernameTextBox.Text)
        Ini.WertSchreiben("Einstellungen", "Passwort", PasswordTextBox.Text)
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
