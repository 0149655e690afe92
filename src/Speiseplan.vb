''' <summary>
''' Ein Wochenspeiseplan: sieben Tage ab DateTimePicker1 mit je vier Mahlzeiten. Das Hauptfenster
''' speichert, öffnet, druckt und bearbeitet ihn über die öffentlichen Felder.
''' </summary>
Public Class Speiseplan
    Public DateiName As String = ""
    ' Feld Q gehört zum Tag Int((Q - 1) / 4) + 1 und zur Spalte (Q - 1) Mod 4: Frühstück,
    ' Mittagessen, Dessert / Kuchen, Abendessen.
    Public Speise(28) As TextBox
    Public Datumsfelder(7) As Label
    Public Nahrung(7) As PictureBox
    ' Das zuletzt angeklickte Speisefeld; Ausschneiden, Kopieren, Einfügen, Alle auswählen,
    ' Rückgängig und Wiederholen wirken darauf.
    Public SpeiseIndex As Integer = 1
    Dim Verlauf As New Bearbeitungen

    Public Sub New()
        ' Die Felder entstehen vor InitializeComponent, damit das Formular sie mit seiner Schrift
        ' zusammen mit den übrigen Steuerelementen skaliert.
        ' Image.FromFile nimmt unter Mono keine Pfade mit "\".
        Dim Bild As Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "grafik", "nahrung.png"))
        Dim Titel() As String = {"Datum", "Nahrungsqualität", "Frühstück", "Mittagessen", "Dessert / Kuchen", "Abendessen"}
        For S As Integer = 0 To 5
            Controls.Add(New Label With {.Text = Titel(S), .TextAlign = ContentAlignment.MiddleCenter, .Bounds = Spalte(S, 45, 18)})
        Next S
        For Tag As Integer = 1 To 7
            Dim Oben As Integer = 65 + (Tag - 1) * 46
            Datumsfelder(Tag) = New Label With {.TextAlign = ContentAlignment.MiddleCenter, .Bounds = Spalte(0, Oben, 40)}
            Nahrung(Tag) = New PictureBox With {.Image = Bild, .SizeMode = PictureBoxSizeMode.Zoom, .Bounds = New Rectangle(131, Oben, 40, 40)}
            Controls.Add(Datumsfelder(Tag))
            Controls.Add(Nahrung(Tag))
            For Mahlzeit As Integer = 0 To 3
                Dim Q As Integer = (Tag - 1) * 4 + Mahlzeit + 1
                Speise(Q) = New TextBox With {.Bounds = Spalte(Mahlzeit + 2, Oben + 10, 20), .TabIndex = 4 + Q}
                AddHandler Speise(Q).Enter, AddressOf Speise_Enter
                AddHandler Speise(Q).Click, AddressOf Speise_Enter
                Controls.Add(Speise(Q))
                Verlauf.Beobachten(Speise(Q))
            Next Mahlzeit
        Next Tag
        InitializeComponent()
        ' Ohne Uhrzeit, damit die Überschrift "Speiseplan vom ..." nur das Datum zeigt.
        DateTimePicker1.Value = Today
        DateTimePicker1_ValueChanged(Nothing, Nothing)
    End Sub

    ' Spalte 0 Datum, 1 Nahrungsqualität, 2 bis 5 die vier Mahlzeiten.
    Private Function Spalte(ByVal S As Integer, ByVal Oben As Integer, ByVal Höhe As Integer) As Rectangle
        If S < 2 Then Return New Rectangle(8 + S * 96, Oben, 94, Höhe)
        Return New Rectangle(210 + (S - 2) * 145, Oben, 140, Höhe)
    End Function

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        ' Wochentag und Datum durch vbNewLine getrennt: der Druck teilt die Zeile dort.
        For Tag As Integer = 1 To 7
            Dim Datum As Date = DateTimePicker1.Value.Date.AddDays(Tag - 1)
            Datumsfelder(Tag).Text = Format(Datum, "dddd") & vbNewLine & Datum.ToShortDateString()
        Next Tag
        Label1.Text = "bis " & DateTimePicker1.Value.Date.AddDays(6).ToShortDateString()
    End Sub

    Private Sub Speiseplan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Das Hauptfenster trägt einen geöffneten Speiseplan erst nach Show ein; danach zählen Änderungen.
        BeginInvoke(New MethodInvoker(AddressOf Verlauf.Starten))
    End Sub

    Private Sub Speise_Enter(sender As Object, e As EventArgs)
        SpeiseIndex = Array.IndexOf(Speise, sender)
    End Sub

    Private Sub Speiseplan_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Sagt dem Hauptfenster, welche Art Fenster aktiv ist; ein Speiseplan kann Rückgängig.
        Hauptfenster.FensterArt = 2
        Hauptfenster.RückgängigToolStripMenuItem.Enabled = True
        Hauptfenster.WiederholenToolStripMenuItem.Enabled = True
    End Sub

    Private Sub Speiseplan_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Nach dem letzten Fenster hat das Hauptfenster nichts mehr zu speichern, drucken oder kopieren.
        If Hauptfenster.ActiveMdiChild Is Nothing Then Hauptfenster.FensterArt = 0
    End Sub

    Public Sub Rückgängig()
        Verlauf.Rückgängig(Speise(SpeiseIndex))
    End Sub

    Public Sub Wiederholen()
        Verlauf.Wiederholen(Speise(SpeiseIndex))
    End Sub
End Class
