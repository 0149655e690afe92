''' <summary>Einkaufsliste: Import aus Speiseplänen, Einfügen, Löschen, Seitenansicht, Bearbeiten.</summary>
Public Class EinkaufTests
    Implements IDisposable

    ''' <summary>
    ''' Collects every INI file the helpers write, so Dispose can delete them; xUnit creates a new
    ''' instance for each test and disposes it afterwards.
    ''' </summary>
    Private ReadOnly Dateien As New List(Of String)

    ' Zutaten je als {Anzahl, Einheit, Name}.
    Private Sub RezeptSchreiben(ByVal Name As String, ByVal Titel As String, ParamArray Zutaten()() As String)
        ' Each recipe goes to Name.rez in the rezepte folder under Programmordner(), so tests must
        ' use different names to keep their recipes apart.
        Dim Ini As New IniDatei With {.Pfad = IO.Path.Combine(Programmordner(), "rezepte", Name & ".rez")}
        ' The path is recorded before anything is written; File.Delete does not throw if the file
        ' was never created.
        Dateien.Add(Ini.Pfad)
        Ini.WertSchreiben("Rezept", "Titel", Titel)
        ' The count is passed as an Integer, and WertSchreiben turns it into text with CStr.
        Ini.WertSchreiben("Rezept", "Zutaten", Zutaten.Length)
        For I = 1 To Zutaten.Length
            Ini.WertSchreiben("Rezept", "ZutatAnzahl" & I, Zutaten(I - 1)(0))
            Ini.WertSchreiben("Rezept", "ZutatEinheit" & I, Zutaten(I - 1)(1))
            Ini.WertSchreiben("Rezept", "Zutat" & I, Zutaten(I - 1)(2))
        Next I
    End Sub

    ' Legt einen Speiseplan mit den Gerichten an und importiert ihn in die Liste.
    Private Sub Importieren(ByVal Liste As Einkauf, ParamArray Gerichte() As String)
        ' Every import uses the same file, EinkaufTest.spl, so a test should call Importieren only
        ' once; Dispose removes the file afterwards.
        Dim Ini As New IniDatei With {.Pfad = IO.Path.Combine(Programmordner(), "speisepläne", "EinkaufTest.spl")}
        Dateien.Add(Ini.Pfad)
        For I = 1 To Gerichte.Length
            ' Dishes go to keys Feld1, Feld6, Feld11 and so on: I = 1 gives 1*5-4 = 1 and I = 2
            ' gives 2*5-4 = 6.
            Ini.WertSchreiben("Speiseplan", "Feld" & (I * 5 - 4), Gerichte(I - 1))
        Next I
        ' The file has to be set on OpenFileDialog1 before Button3 is clicked, because the click
        ' starts the import.
        DateiWählen(Liste.OpenFileDialog1, Ini.Pfad)
        Liste.Button3.PerformClick()
    End Sub

    Private Function NeueListe() As Einkauf
        ' The third choice in FormatDialog (Rezept, Speiseplan, Einkaufsliste) opens a shopping
        ' list window.
        Return NeuesFenster(Formulare.FormatDialog.RadioButton3)
    End Function

    Private Sub Eingeben(ByVal Liste As Einkauf, ByVal Anzahl As Decimal, ByVal Einheit As String, ByVal Zutat As String)
        Liste.NumericUpDown1.Value = Anzahl
        Liste.ComboBox2.Text = Einheit
        Liste.TextBox2.Text = Zutat
        Liste.Button1.PerformClick()
    End Sub

    Private Function Einträge(ByVal Liste As Einkauf) As String()
        Dim Ergebnis As New List(Of String)
        ' Reads only two levels, category and entry, in tree order; a category with no entries
        ' adds nothing.
        For Each Kategorie As TreeNode In Liste.TreeView1.Nodes
            For Each Eintrag As TreeNode In Kategorie.Nodes
                Ergebnis.Add(Kategorie.Text & ": " & Eintrag.Text)
            Next
        Next
        Return Ergebnis.ToArray()
    End Function

    <Fact>
    Public Sub ImportAddiertZutatenInGrammUnterIhrerKategorie()
        ' Two recipes share Mehl and Zucker, so the import should merge them across recipes, with
        ' Weizenmehl counted as Mehl.
        RezeptSchreiben("EinkaufTest1", "ET Pfannkuchen", {"200", "g", "Mehl"}, {"2", "EL", "Zucker"}, {"3", "Dose", "Kokosmilch"})
        RezeptSchreiben("EinkaufTest2", "ET Kuchen", {"1", "TL", "Zucker"}, {"250", "g", "Weizenmehl"})
        Ablauf(Sub()
                   Dim Liste = NeueListe()
                   Importieren(Liste, "ET Pfannkuchen", "ET Kuchen")
                   ' The expectations imply the conversions: 200 g + 250 g = 450 g Mehl, and 2 EL
                   ' + 1 TL = 35 g Zucker with EL = 15 g and TL = 5 g. Kokosmilch in Dose is not
                   ' converted and lands in Sonstiges.
                   Assert.Equal({"Backzutaten: 450 g Mehl", "Backzutaten: 35 g Zucker", "Sonstiges: 3 Dose Kokosmilch"}, Einträge(Liste))
               End Sub)
    End Sub

    <Fact>
    Public Sub EinfügenAddiertGleichnamigeUndLeertDieEingaben()
        Ablauf(Sub()
                   Dim Liste = NeueListe()
                   Eingeben(Liste, 100, "g", "Weizenmehl")
                   Eingeben(Liste, 2, "EL", "Mehl")
                   ' 100 g Weizenmehl plus 2 EL = 30 g Mehl gives 130 g under the shared name
                   ' Mehl.
                   Assert.Equal({"Backzutaten: 130 g Mehl"}, Einträge(Liste))
                   ' The numeric field is back at 0 and both texts are empty, so the joined string
                   ' is just "0".
                   Assert.Equal("0", Liste.NumericUpDown1.Value & Liste.ComboBox2.Text & Liste.TextBox2.Text)
                   ' An entry with no ingredient adds nothing, so the list still holds only the
                   ' Mehl entry.
                   Eingeben(Liste, 3, "EL", "")
                   Assert.Equal(1, Einträge(Liste).Length)
               End Sub)
    End Sub

    <Fact>
    Public Sub LöschenEntferntEintragOderKategorieMitEinträgen()
        Ablauf(Sub()
                   Dim Liste = NeueListe()
                   Eingeben(Liste, 1, "l", "Milch")
                   Eingeben(Liste, 200, "g", "Mehl")
                   Eingeben(Liste, 100, "g", "Zucker")
                   ' Category 0 is Milchprodukte and category 1 is Backzutaten, which holds Mehl
                   ' and Zucker, so this selects Zucker.
                   Liste.TreeView1.SelectedNode = Liste.TreeView1.Nodes(1).Nodes(1)
                   Liste.Button2.PerformClick()
                   Assert.Equal({"Milchprodukte: 1 l Milch", "Backzutaten: 200 g Mehl"}, Einträge(Liste))
                   ' Selecting the Milchprodukte category itself deletes the category together
                   ' with its Milch entry.
                   Liste.TreeView1.SelectedNode = Liste.TreeView1.Nodes(0)
                   Liste.Button2.PerformClick()
                   Assert.Equal({"Backzutaten: 200 g Mehl"}, Einträge(Liste))
               End Sub)
    End Sub

    <Fact>
    Public Sub SeitenansichtZeigtKategorienBlauUndEinträgeSchwarz()
        ' The counters live outside the lambda so they can be checked once Ablauf has returned.
        Dim Blau, Schwarz As Integer
        Ablauf(Sub()
                   Dim Liste = NeueListe()
                   Eingeben(Liste, 200, "g", "Mehl")
                   Dim Haupt = Formulare.Hauptfenster
                   ' The answer returns False while no visible PrintPreviewDialog exists, and
                   ' closes the dialog once one appears.
                   Antwort(Function()
                               Dim Vorschau = Application.OpenForms.OfType(Of PrintPreviewDialog).FirstOrDefault()
                               If Vorschau Is Nothing OrElse Not Vorschau.Visible Then Return False
                               Vorschau.Close()
                               Return True
                           End Function)
                   Haupt.SeitenansichtToolStripMenuItem.PerformClick()
                   ' A second print through PreviewPrintController captures the pages as images,
                   ' so the test can check colours without the dialog.
                   Dim Steuerung As New Printing.PreviewPrintController
                   Haupt.PrintDocument1.PrintController = Steuerung
                   Haupt.PrintDocument1.Print()
                   Dim Seiten = Steuerung.GetPreviewPageInfo()
                   ' One entry has to fit on exactly one page.
                   Assert.Single(Seiten)
                   Dim Bild As New Bitmap(Seiten(0).Image)
                   ' Only the top-left 300 by 200 pixels are scanned. Blue means B above 180 with
                   ' R and G below 90; black means all three channels below 90.
                   For X = 0 To 299
                       For Y = 0 To 199
                           Dim Farbe = Bild.GetPixel(X, Y)
                           If Farbe.B > 180 AndAlso Farbe.R < 90 AndAlso Farbe.G < 90 Then Blau += 1
                           If Farbe.B < 90 AndAlso Farbe.R < 90 AndAlso Farbe.G < 90 Then Schwarz += 1
                       Next Y
                   Next X
               End Sub)
        Assert.True(Blau > 0 AndAlso Schwarz > 0)
    End Sub

    <Fact>
    Public Sub BearbeitenWirktAufEinheitUndZutat()
        Ablauf(Sub()
                   Dim Liste = NeueListe()
                   Dim Haupt = Formulare.Hauptfenster
                   ' With a shopping list open, Undo and Redo stay disabled, whereas Rezept and
                   ' Speiseplan enable them in their Activated handlers.
                   Assert.False(Haupt.RückgängigToolStripMenuItem.Enabled Or Haupt.WiederholenToolStripMenuItem.Enabled)
                   Liste.TextBox2.Text = "Zucker"
                   ' The field is clicked before each menu command because the Edit commands act
                   ' on the field that was clicked last.
                   Anklicken(Liste.TextBox2)
                   Haupt.KopierenToolStripMenuItem.PerformClick()
                   Anklicken(Liste.ComboBox2)
                   Haupt.EinfügenToolStripMenuItem.PerformClick()
                   Assert.Equal("Zucker", Liste.ComboBox2.Text)
                   Liste.ComboBox2.Text = "EL"
                   ' Cutting empties only ComboBox2, the field clicked last, and puts its "EL" on
                   ' the clipboard; TextBox2 keeps "Zucker".
                   Haupt.AusschneidenToolStripMenuItem.PerformClick()
                   Assert.Equal("", Liste.ComboBox2.Text)
                   Assert.Equal("EL", Clipboard.GetText())
                   Assert.Equal("Zucker", Liste.TextBox2.Text)
               End Sub)
    End Sub

    ' Import und Einfügen rechnen mit Kommastellen: "1,5" ist 1.5, Summen behalten ihren Bruchteil.
    <Fact>
    Public Sub KommastellenBleibenBeimAddierenErhalten()
        ' Amounts are written with a decimal comma, so "1,5" has to be read as 1.5.
        RezeptSchreiben("EinkaufTest3", "ET Milchreis", {"1,5", "l", "Milch"})
        RezeptSchreiben("EinkaufTest4", "ET Kakao", {"0,25", "l", "Vollmilch"})
        Ablauf(Sub()
                   Dim Liste = NeueListe()
                   Importieren(Liste, "ET Milchreis", "ET Kakao")
                   ' Vollmilch is merged into Milch, and 1.5 + 0.25 = 1.75. The expected string is
                   ' built with CStr so the decimal separator follows the current culture.
                   Assert.Equal({"Milchprodukte: " & CStr(1.75!) & " l Milch"}, Einträge(Liste))
                   Eingeben(Liste, 0.5D, "l", "Milch")
                   ' Adding 0.5 by hand keeps the fraction: 1.75 + 0.5 = 2.25.
                   Assert.Equal({"Milchprodukte: " & CStr(2.25!) & " l Milch"}, Einträge(Liste))
               End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Datei In Dateien
            ' A path can appear more than once in the list; deleting an already deleted file does
            ' not throw.
            IO.File.Delete(Datei)
        Next
    End Sub
End Class
