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
    ' Die Felder 1 bis 7 von EingabeFeld; ab 8 folgen die Schritte.
    Dim Felder() As Control
    Dim Verlauf As New Bearbeitungen

    Public Sub New()
        InitializeComponent()
        Felder = {Nothing, TextBox1, TextBox3, ComboBox1, ComboBox2, ComboBox3, TextBox2, TextBox5}
        ' Die 99 Schritte liegen 66 Pixel untereinander in Panel2; nur die ersten SchrittAnzahl
        ' sind sichtbar.
        For N As Integer = 1 To 99
            SchrittZahlen(N) = New Label With {.Text = N & ".", .Location = New Point(3, (N - 1) * 66 + 5), .Size = New Size(40, 30),
                .Font = Label6.Font, .ForeColor = Color.DarkRed, .Visible = False}
            Schritte(N) = New TextBox With {.Location = New Point(46, (N - 1) * 66 + 3), .Size = New Size(470, 60),
                .Multiline = True, .Visible = False, .TabIndex = 100 + N}
            AddHandler Schritte(N).Enter, AddressOf Feld_Enter
            Panel2.Controls.Add(SchrittZahlen(N))
            Panel2.Controls.Add(Schritte(N))
            Verlauf.Beobachten(Schritte(N))
        Next N
        For N As Integer = 1 To 7
            AddHandler Felder(N).Enter, AddressOf Feld_Enter
            Verlauf.Beobachten(Felder(N))
        Next N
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

    Private Sub Rezept_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Nach dem letzten Fenster hat das Hauptfenster nichts mehr zu speichern, drucken oder kopieren.
        If Hauptfenster.ActiveMdiChild Is Nothing Then Hauptfenster.FensterArt = 0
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
    Private Sub Feld_Enter(sender As Object, e As EventArgs)
        Dim N As Integer = Array.IndexOf(Felder, sender)
        If N > 0 Then
            EingabeFeld = N
        Else
            EingabeFeld = 7 + Array.IndexOf(Schritte, sender)
        End If
    End Sub

    ' Das Feld, auf das EingabeFeld zeigt.
    Private Function Feld() As Control
        If EingabeFeld <= 7 Then Return Felder(EingabeFeld)
        Return Schritte(EingabeFeld - 7)
    End Function

    Public Sub Rückgängig()
        Verlauf.Rückgängig(Feld())
    End Sub

    Public Sub Wiederholen()
        Verlauf.Wiederholen(Feld())
    End Sub
End Class
