''' <summary>
''' Sucht ein Wort in den Namen und Seiten aller Themen des Index von data\Hilfe.ini. OK gibt das
''' in ListBox2 gewählte Thema zurück.
''' </summary>
Public Class SuchDialog
    Dim Ini As New IniDatei

    Private Sub SuchDialog_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Der Dialog wird zwischen zwei Suchen nur versteckt: jede Suche beginnt leer.
        If Visible Then
            TextBox1.Text = ""
            ListBox2.Items.Clear()
            OK_Button.Enabled = False
        End If
    End Sub

    Private Sub Suchen_Button_Click(sender As Object, e As EventArgs) Handles Suchen_Button.Click
        ListBox2.Items.Clear()
        ' InStr fände ein leeres Wort in jedem Text.
        If Trim(TextBox1.Text) = "" Then Exit Sub
        Ini.Pfad = My.Application.Info.DirectoryPath & "\data\Hilfe.ini"
        For p = 1 To CInt(Val(Ini.WertLesen("Index", "Max", "", 1024)))
            Dim Thema = Ini.WertLesen("Index", "Thema" & p, "", 1024)
            Dim Text = Thema
            For s = 1 To CInt(Val(Ini.WertLesen(Thema, "Seiten", "", 1024)))
                Text = Text & " " & Ini.WertLesen(Thema, "Seite" & s, "", 1024)
            Next
            If InStr(Text, TextBox1.Text, CompareMethod.Text) <> 0 Then ListBox2.Items.Add(Thema)
        Next
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        ' Hilfe öffnet nach OK das gewählte Thema, also geht OK erst mit einer Auswahl.
        OK_Button.Enabled = ListBox2.SelectedIndex >= 0
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
