''' <summary>Registrierung und Einstellungen über Hauptfenster und LoginForm1.</summary>
Public Class RegistrierungTests
    ''' <summary>
    ''' Every test here reads and writes the same ini file beside the program, so the tests must run
    ''' one after another, which the assembly attribute in Hilfsmittel ensures by turning off
    ''' parallel test runs.
    ''' </summary>
    Private ReadOnly Einstellungen As String = Programmordner() & "\data\Einstellungen.ini"

    ''' <summary>
    ''' Puts the settings into a known state before a run: RegZeit back to 0 and a fixed e-mail,
    ''' with only the password differing between tests.
    ''' </summary>
    Private Sub Einstellen(ByVal Passwort As String)
        Dim Ini As New IniDatei With {.Pfad = Einstellungen}
        Ini.WertSchreiben("Einstellungen", "RegZeit", 0)
        Ini.WertSchreiben("Einstellungen", "E-Mail", "koch@example.org")
        Ini.WertSchreiben("Einstellungen", "Passwort", Passwort)
    End Sub

    ''' <summary>
    ''' An empty password and a wrong password must both lead to the login dialog, where the queued
    ''' answer types new credentials and confirms with OK.
    ''' </summary>
    <Theory>
    <InlineData("")>
    <InlineData("FALSCH1234")>
    Public Sub FalschesOderLeeresPasswortZeigtDieAnmeldung(ByVal Passwort As String)
        Einstellen(Passwort)
        Dim Gezeigt As Boolean
        Ablauf(Sub()
                   ' The answer is queued before the main window is shown, so the timer that
                   ' Ablauf started can answer the dialog while Show runs; it returns False until
                   ' the dialog is visible, so it stays at the head of the queue.
                   Antwort(Function()
                               If Not Formulare.LoginForm1.Visible Then Return False
                               Gezeigt = True
                               Formulare.LoginForm1.UsernameTextBox.Text = "neu@example.org"
                               Formulare.LoginForm1.PasswordTextBox.Text = "GETIPPT"
                               Formulare.LoginForm1.OK.PerformClick()
                               Return True
                           End Function)
                   Formulare.Hauptfenster.Show()
                   ' Waiting until the dialog has closed again makes sure OK has finished before
                   ' Ablauf disposes the forms and the ini is read back.
                   Warten(Function() Gezeigt AndAlso Not Formulare.LoginForm1.Visible)
               End Sub)
        Assert.True(Gezeigt)
        ' OK speichert, was getippt wurde, unter den Schlüsseln, die der Timer liest.
        Dim Ini As New IniDatei With {.Pfad = Einstellungen}
        Assert.Equal("neu@example.org", Ini.WertLesen("Einstellungen", "E-Mail", "", 1024))
        Assert.Equal("GETIPPT", Ini.WertLesen("Einstellungen", "Passwort", "", 1024))
    End Sub

    <Fact>
    Public Sub AbbrechenÄndertNichts()
        ' Same setup as above, but the answer presses Cancel, so the stored wrong password must
        ' survive the text typed into the field.
        Einstellen("FALSCH1234")
        Dim Gezeigt As Boolean
        Ablauf(Sub()
                   Antwort(Function()
                               If Not Formulare.LoginForm1.Visible Then Return False
                               Gezeigt = True
                               Formulare.LoginForm1.PasswordTextBox.Text = "GETIPPT"
                               Formulare.LoginForm1.Cancel.PerformClick()
                               Return True
                           End Function)
                   Formulare.Hauptfenster.Show()
                   Warten(Function() Gezeigt AndAlso Not Formulare.LoginForm1.Visible)
               End Sub)
        Assert.True(Gezeigt)
        Dim Ini As New IniDatei With {.Pfad = Einstellungen}
        Assert.Equal("FALSCH1234", Ini.WertLesen("Einstellungen", "Passwort", "", 1024))
    End Sub

    <Fact>
    Public Sub BeendenSpeichertDieRegZeitUndLoadLiestSie()
        Dim Ini As New IniDatei With {.Pfad = Einstellungen}
        ' RegZeit starts at 300 and, after quitting through the menu, must be stored again
        ' somewhere from 290 to 300; no answer is queued, so the tick handler cancels any login
        ' dialog that appears.
        Ini.WertSchreiben("Einstellungen", "RegZeit", 300)
        Ablauf(Sub()
                   Formulare.Hauptfenster.Show()
                   Formulare.Hauptfenster.BeendenToolStripMenuItem.PerformClick()
               End Sub)
        Dim RegZeit = CInt(Ini.WertLesen("Einstellungen", "RegZeit", "", 1024))
        Assert.InRange(RegZeit, 290, 300)
        ' A key that is missing returns the default passed to WertLesen.
        Assert.Equal("Standard", Ini.WertLesen("Einstellungen", "Fehlt", "Standard", 1024))
    End Sub
End Class
