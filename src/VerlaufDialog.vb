''' <summary>
''' Zeigt die besuchten Themen, die der Aufrufer in ListBox1 einträgt. OK gibt das gewählte zurück.
''' </summary>
Public Class VerlaufDialog
    Private Sub VerlaufDialog_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then OK_Button.Enabled = ListBox1.SelectedIndex >= 0
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Hilfe öffnet nach OK das gewählte Thema, also geht OK erst mit einer Auswahl.
        OK_Button.Enabled = ListBox1.SelectedIndex >= 0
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
