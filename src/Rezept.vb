''' <summary>
''' Ein Rezept als MDI-Fenster. Das Hauptfenster füllt, speichert, druckt und bearbeitet es über
''' die Felder; EingabeFeld merkt sich das zuletzt betretene Feld für Zwischenablage und
''' Rückgängig (1 Titel, 2 Beschreibung, 3 Anzahl, 4 Eigenschaft 1, 5 Einheit, 6 Zutat, 7 Tipp,
''' 7 + n Schritt n).
''' </summary>
Public Class Rezept
    Public Dateiname As String = ""
    Public Bild As String = ""
    Public SchrittAnzahl As Integer
    Public Schritte(99) As TextBox
    Public SchrittZahlen(99) As Label
    Public EingabeFeld As Integer = 1
    Dim Verlauf As New Bearbeitungen

    Public Sub New()
        InitializeComponent()
        ' Die 99 Schritte liegen 66 Pixel untereinander in Panel2; nur die ersten SchrittAnzahl
        ' sind sichtbar.
        For N As Integer = 1 To 99
            SchrittZahlen(N) = New Label With {.Text = N & ".", .Location = New Point(3, (N - 1) * 66 + 5), .Size = New Size(40, 30),
                .Font = Label6.Font, .ForeColor = Color.DarkRed, .Visible = False}
            Schritte(N) = New TextBox With {.Location = New Point(46, (N - 1) * 66 + 3), .Size = New Size(470, 60),
                .Multiline = True, .Visible = False, .TabIndex = 100 + N}
            AddHandler Schritte(N).Enter, AddressOf Schritt_Enter
            Panel2.Controls.Add(SchrittZahlen(N))
            Panel2.Controls.Add(Schritte(N))
            Verlauf.Beobachten(Schritte(N))
        Next N
        Verlauf.Beobachten(TextBox1, TextBox3, ComboBox1, ComboBox2, ComboBox3, TextBox2, TextBox5)
    End Sub

    Private Sub Rezept_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBox1.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "grafik", "gedeck.jpg"))
        SchrittAnzahl = 1
        SchritteAnordnen()
        ' Das Hauptfenster trägt ein geöffnetes Rezept erst nach Show ein; danach zählen Änderungen.
        BeginInvoke(New MethodInvoker(AddressOf Verlauf.Starten))
    End Sub

    Private Sub Rezept_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Meldet dem Hauptfenster, dass ein Rezept aktiv ist.
        Hauptfenster.FensterArt = 1
        Hauptfenster.RückgängigToolStripMenuItem.Enabled = True
        Hauptfenster.WiederholenToolStripMenuItem.Enabled = True
    End Sub

    ' Zeigt die Schritte 1 bis SchrittAnzahl, setzt Button2 darunter und die Bildlaufleiste.
    Private Sub SchritteAnordnen()
        For N As Integer = 1 To SchrittAnzahl
            Schritte(N).Visible = True
            SchrittZahlen(N).Visible = True
        Next N
        VScrollBar1.Maximum = SchrittAnzahl * 66 + 28
        VScrollBar1.LargeChange = VScrollBar1.Height
        Button2.Top = SchrittAnzahl * 66 + 19
        VScrollBar1.Enabled = VScrollBar1.Maximum > VScrollBar1.LargeChange
    End Sub

    '************************************ Bild wählen
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        OpenFileDialog1.Filter = "Bilder|*.jpg;*.jpeg;*.png;*.bmp;*.gif"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = IO.Path.Combine(My.Application.Info.DirectoryPath, "fotos")
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Bild = OpenFileDialog1.FileName
            PictureBox1.Image = Image.FromFile(Bild)
        End If
    End Sub

    '************************************ Zutat hinzufügen
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Ohne Zutat wird nichts eingetragen, wie in der Einkaufsliste.
        If TextBox2.Text <> "" Then
            ListView1.Items.Add(New ListViewItem(New String() {ComboBox1.Text, ComboBox2.Text, ComboBox3.Text, ComboBox4.Text, TextBox2.Text}))
        End If
        ComboBox1.Text = ""
        ComboBox2.Text = ""
        ComboBox3.Text = ""
        ComboBox4.Text = ""
        TextBox2.Text = ""
    End Sub

    '************************************ Schritt hinzufügen
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If SchrittAnzahl < 99 Then
            SchrittAnzahl += 1
            SchritteAnordnen()
            ' Ans Ende rollen, damit der neue Schritt und Button2 zu sehen sind.
            If VScrollBar1.Enabled Then VScrollBar1.Value = VScrollBar1.Maximum - VScrollBar1.LargeChange + 1
            Schritte(SchrittAnzahl).Focus()
        End If
    End Sub

    Private Sub VScrollBar1_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar1.ValueChanged
        Panel2.Top = -VScrollBar1.Value
    End Sub

    '************************************ Eingabefelder
    Private Sub TextBox1_Enter(sender As Object, e As EventArgs) Handles TextBox1.Enter
        EingabeFeld = 1
    End Sub

    Private Sub TextBox3_Enter(sender As Object, e As EventArgs) Handles TextBox3.Enter
        EingabeFeld = 2
    End Sub

    Private Sub ComboBox1_Enter(sender As Object, e As EventArgs) Handles ComboBox1.Enter
        EingabeFeld = 3
    End Sub

    Private Sub ComboBox2_Enter(sender As Object, e As EventArgs) Handles ComboBox2.Enter
        EingabeFeld = 4
    End Sub

    Private Sub ComboBox3_Enter(sender As Object, e As EventArgs) Handles ComboBox3.Enter
        EingabeFeld = 5
    End Sub

    Private Sub TextBox2_Enter(sender As Object, e As EventArgs) Handles TextBox2.Enter
        EingabeFeld = 6
    End Sub

    Private Sub TextBox5_Enter(sender As Object, e As EventArgs) Handles TextBox5.Enter
        EingabeFeld = 7
    End Sub

    Private Sub Schritt_Enter(sender As Object, e As EventArgs)
        EingabeFeld = 7 + Array.IndexOf(Schritte, sender)
    End Sub

    ' Das Feld, auf das EingabeFeld zeigt.
    Private Function Feld() As Control
        Select Case EingabeFeld
            Case 1
                Return TextBox1
            Case 2
                Return TextBox3
            Case 3
                Return ComboBox1
            Case 4
                Return ComboBox2
            Case 5
                Return ComboBox3
            Case 6
                Return TextBox2
            Case 7
                Return TextBox5
            Case Else
                Return Schritte(EingabeFeld - 7)
        End Select
    End Function

    Public Sub Rückgängig()
        Verlauf.Rückgängig(Feld())
    End Sub

    Public Sub Wiederholen()
        Verlauf.Wiederholen(Feld())
    End Sub
End Class
