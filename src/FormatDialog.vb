''' <summary>
''' Fragt nach der Art des Projekts: Rezept, Speiseplan oder Einkaufsliste. Den Titel setzt der
''' Aufrufer.
''' </summary>
Public Class FormatDialog
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
