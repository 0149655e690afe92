<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Einstellungen
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Schließen_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Schließen_Button
        '
        Me.Schließen_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Schließen_Button.Location = New System.Drawing.Point(197, 226)
        Me.Schließen_Button.Name = "Schließen_Button"
        Me.Schließen_Button.Size = New System.Drawing.Size(75, 23)
        Me.Schließen_Button.TabIndex = 0
        Me.Schließen_Button.Text = "Schließen"
        '
        'Einstellungen
        '
        Me.AcceptButton = Me.Schließen_Button
        Me.CancelButton = Me.Schließen_Button
        Me.ClientSize = New System.Drawing.Size(284, 261)
        Me.Controls.Add(Me.Schließen_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Einstellungen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Optionen"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Schließen_Button As Button
End Class
