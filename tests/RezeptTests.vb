Imports System.Drawing.Printing

''' <summary>Das Rezeptfenster, bedient über das Hauptfenster wie vom Benutzer.</summary>
Public Class RezeptTests
    ' Öffnet über Datei > Neu > Rezept ein leeres Rezept und gibt es zurück.
    Private Function NeuesRezept() As Rezept
        ' RadioButton1 chooses the recipe kind in the format dialog; NeuesFenster queues the OK
        ' click, opens Datei > Neu and returns the active MDI child.
        Return NeuesFenster(Formulare.FormatDialog.RadioButton1)
    End Function

    ''' <summary>
    ''' Fills in amount, unit and name and presses Button1 to add a row; ComboBox2 and ComboBox4 are
    ''' left as they are, so callers set them beforehand.
    ''' </summary>
    Private Sub Zutat(ByVal R As Rezept, ByVal Anzahl As String, ByVal Einheit As String, ByVal Name As String)
        R.ComboBox1.Text = Anzahl
        R.ComboBox3.Text = Einheit
        R.TextBox2.Text = Name
        R.Button1.PerformClick()
    End Sub

    <Fact>
    Public Sub NeuÖffnetEinLeeresRezeptMitGedeck()
        Ablauf(Sub()
                   Dim R = NeuesRezept()
                   Assert.NotNull(R)
                   ' A fresh recipe reports kind 1 to the main window, already shows a picture,
                   ' has an empty title and starts with one step.
                   Assert.Equal(1, Formulare.Hauptfenster.FensterArt)
                   Assert.NotNull(R.PictureBox1.Image)
                   Assert.Equal("", R.TextBox1.Text)
                   Assert.Equal(1, R.SchrittAnzahl)
               End Sub)
    End Sub

    <Fact>
    Public Sub BearbeitenFügtZutatenSchritteUndBildHinzu()
        Ablauf(Sub()
                   Dim R = NeuesRezept()
                   Zutat(R, "2", "EL", "")
                   ' Without a name, adding must leave the list empty.
                   Assert.Equal(0, R.ListView1.Items.Count)
                   R.ComboBox2.Text = "gehäuft"
                   R.ComboBox4.Text = "gesiebt"
                   Zutat(R, "2", "EL", "Mehl")
                   Dim Zeile = R.ListView1.Items(0)
                   ' The five columns come out in this order: amount, ComboBox2, unit, ComboBox4,
                   ' name.
                   Assert.Equal({"2", "gehäuft", "EL", "gesiebt", "Mehl"}, Zeile.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(S) S.Text).ToArray())
                   ' Two clicks turn one step into three: step 3 shows, step 4 stays hidden,
                   ' Button2 ends up at Top 217 (3*66+19) and the scroll bar is enabled.
                   R.Button2.PerformClick()
                   R.Button2.PerformClick()
                   Assert.Equal(3, R.SchrittAnzahl)
                   Assert.True(R.Schritte(3).Visible)
                   Assert.False(R.Schritte(4).Visible)
                   Assert.Equal(3 * 66 + 19, R.Button2.Top)
                   Assert.True(R.VScrollBar1.Enabled)
                   Dim Foto = IO.Path.Combine(Programmordner(), "fotos", "test.png")
                   ' A real 4x4 bitmap is written so that the loaded picture can be recognised by
                   ' its width.
                   Using B As New Bitmap(4, 4) : B.Save(Foto) : End Using
                   ' Wie ein Klick: nur der Dateiname, im Ordner, den der Dialog zeigt.
                   DateiWählen(R.OpenFileDialog1, "test.png")
                   ' DateiWählen only queues the answer; the click goes through the protected
                   ' OnClick and opens the dialog, which the timer fills in and confirms after its
                   ' one-second delay.
                   Anklicken(R.PictureBox1)
                   ' Although only the name was typed, the stored path is the full path inside
                   ' fotos.
                   Assert.Equal(Foto, R.Bild)
                   Assert.Equal(4, R.PictureBox1.Image.Width)
               End Sub)
    End Sub

    <Fact>
    Public Sub SpeichernUndÖffnenBringenAllesZurück()
        ' A GUID in the name gives each run its own file, which is deleted after Ablauf returns.
        Dim Datei = IO.Path.Combine(Programmordner(), "rezepte", "Test" & Guid.NewGuid().ToString("N") & ".rez")
        Ablauf(Sub()
                   Dim R = NeuesRezept()
                   R.TextBox1.Text = "Pfannkuchen"
                   R.TextBox3.Text = "Dünne Pfannkuchen"
                   R.NumericUpDown2.Value = 4
                   Zutat(R, "250", "g", "Mehl")
                   ' The second ingredient has no unit; its name is later expected not to show in
                   ' blue.
                   Zutat(R, "1", "", "Zauberpulver")
                   R.Button2.PerformClick()
                   R.Schritte(1).Text = "Teig rühren"
                   R.Schritte(2).Text = "Backen"
                   R.NumericUpDown3.Value = 350
                   R.NumericUpDown6.Value = 12
                   R.TextBox5.Text = "Mit Zucker"
                   ' The answer for the save dialog must be queued before the toolbar click so
                   ' that it is waiting when the dialog opens.
                   DateiWählen(Formulare.Hauptfenster.SaveFileDialog1, Datei)
                   Formulare.Hauptfenster.SpeichernToolStripButton.PerformClick()
                   Assert.Equal(Datei, R.Dateiname)
                   ' Closing the window first means every value checked below has to come back
                   ' from the file.
                   R.Close()

                   Formulare.FormatDialog.RadioButton1.Checked = True
                   ' The tick handler only ever tries the head of the queue, so the format answer
                   ' goes in before the file answer, in the same order the two dialogs appear
                   ' while opening.
                   Klicken(Formulare.FormatDialog, Formulare.FormatDialog.OK_Button)
                   DateiWählen(Formulare.Hauptfenster.OpenFileDialog1, Datei)
                   Formulare.Hauptfenster.ÖffnenToolStripButton.PerformClick()
                   ' DoEvents lets the opened form become the active MDI child before it is read.
                   Application.DoEvents()
                   Dim O = CType(Formulare.Hauptfenster.ActiveMdiChild, Rezept)
                   ' Was das Öffnen einträgt, ist keine Änderung, die Rückgängig zurücknimmt.
                   O.TextBox1.Focus()
                   ' Undo straight after opening must leave the loaded title as it is.
                   Formulare.Hauptfenster.RückgängigToolStripMenuItem.PerformClick()
                   Assert.Equal("Pfannkuchen", O.TextBox1.Text)
                   Assert.Equal("Dünne Pfannkuchen", O.TextBox3.Text)
                   Assert.Equal(4D, O.NumericUpDown2.Value)
                   Assert.Equal(2, O.ListView1.Items.Count)
                   Assert.Equal("250", O.ListView1.Items(0).Text)
                   Assert.Equal("Mehl", O.ListView1.Items(0).SubItems(4).Text)
                   ' Bekannte Zutaten erscheinen blau, unbekannte nicht.
                   Assert.Equal(Color.Blue, O.ListView1.Items(0).SubItems(4).ForeColor)
                   Assert.NotEqual(Color.Blue, O.ListView1.Items(1).SubItems(4).ForeColor)
                   Assert.Equal(2, O.SchrittAnzahl)
                   Assert.Equal("Backen", O.Schritte(2).Text)
                   Assert.Equal(350D, O.NumericUpDown3.Value)
                   Assert.Equal(12D, O.NumericUpDown6.Value)
                   Assert.Equal("Mit Zucker", O.TextBox5.Text)
                   Assert.NotNull(O.PictureBox1.Image)
               End Sub)
        ' The file is deleted outside Ablauf, after all forms have been disposed.
        IO.File.Delete(Datei)
    End Sub

    <Fact>
    Public Sub LangesRezeptWirdAufMehrerenSeitenGedruckt()
        Dim Seiten As Integer
        Ablauf(Sub()
                   Dim R = NeuesRezept()
                   R.TextBox1.Text = "Eintopf"
                   ' A long description, twelve ingredients and nine long steps must run over one
                   ' page; the test accepts two to four pages.
                   R.TextBox3.Text = String.Join(" ", Enumerable.Repeat("Ein herzhafter Eintopf für kalte Tage.", 8))
                   For N = 1 To 12
                       Zutat(R, CStr(N), "g", "Zutat " & N)
                   Next
                   For N = 1 To 9
                       ' Step 1 already exists, so Button2 is pressed only from the second step
                       ' onwards.
                       If N > 1 Then R.Button2.PerformClick()
                       R.Schritte(N).Text = String.Join(" ", Enumerable.Repeat("Alles gut umrühren und langsam köcheln lassen.", 4))
                   Next
                   R.TextBox5.Text = "Schmeckt aufgewärmt noch besser."
                   ' A PreviewPrintController renders the pages into memory instead of sending
                   ' them to a printer, so the page count can be read once Print returns.
                   Dim Vorschau As New PreviewPrintController
                   Formulare.Hauptfenster.PrintDocument1.PrintController = Vorschau
                   Formulare.Hauptfenster.PrintDocument1.Print()
                   Seiten = Vorschau.GetPreviewPageInfo().Length
               End Sub)
        Assert.InRange(Seiten, 2, 4)
    End Sub

    <Fact>
    Public Sub ZwischenablageUndRückgängigWirkenAufDasZuletztBetreteneFeld()
        Ablauf(Sub()
                   Dim R = NeuesRezept()
                   R.Button2.PerformClick()
                   R.Schritte(2).Text = "Zwiebeln schneiden"
                   ' Focusing step 2 makes it the field that the edit commands act on, which the
                   ' program records as 9 in EingabeFeld.
                   R.Schritte(2).Focus()
                   Assert.Equal(9, R.EingabeFeld)
                   ' Cut empties the step, Undo brings the text back and Redo removes it again.
                   Formulare.Hauptfenster.AusschneidenToolStripMenuItem.PerformClick()
                   Assert.Equal("", R.Schritte(2).Text)
                   Formulare.Hauptfenster.RückgängigToolStripMenuItem.PerformClick()
                   Assert.Equal("Zwiebeln schneiden", R.Schritte(2).Text)
                   Formulare.Hauptfenster.WiederholenToolStripMenuItem.PerformClick()
                   Assert.Equal("", R.Schritte(2).Text)
                   R.TextBox1.Focus()
                   R.TextBox1.Text = "Alt"
                   ' After pasting, the title holds only the cut text and none of the old text;
                   ' Undo then restores it.
                   Formulare.Hauptfenster.EinfügenToolStripButton.PerformClick()
                   Assert.Equal("Zwiebeln schneiden", R.TextBox1.Text)
                   Formulare.Hauptfenster.RückgängigToolStripMenuItem.PerformClick()
                   Assert.Equal("Alt", R.TextBox1.Text)
                   R.TextBox1.Text = "Suppe"
                   Formulare.Hauptfenster.KopierenToolStripMenuItem.PerformClick()
                   ' Copy puts the title on the system clipboard, which Windows Forms only allows
                   ' from an STA thread like the one that Ablauf starts.
                   Assert.Equal("Suppe", Clipboard.GetText())
               End Sub)
    End Sub

    <Fact>
    Public Sub AktivierungMeldetDieFensterartDemHauptfenster()
        Ablauf(Sub()
                   Dim R = NeuesRezept()
                   ' Opening a window of kind 3 makes it the active one, and Undo is disabled
                   ' while it is active.
                   NeuesFenster(Formulare.FormatDialog.RadioButton3)
                   Assert.Equal(3, Formulare.Hauptfenster.FensterArt)
                   Assert.False(Formulare.Hauptfenster.RückgängigToolStripMenuItem.Enabled)
                   R.Activate()
                   ' Activation arrives through window messages, so Warten runs the message loop
                   ' until the main window reports kind 1 again.
                   Warten(Function() Formulare.Hauptfenster.FensterArt = 1)
                   Assert.Equal(1, Formulare.Hauptfenster.FensterArt)
                   Assert.True(Formulare.Hauptfenster.RückgängigToolStripMenuItem.Enabled)
                   Assert.True(Formulare.Hauptfenster.WiederholenToolStripMenuItem.Enabled)
                   ' Ohne offenes Fenster tun Speichern, Kopieren und Rückgängig nichts.
                   For Each F In Formulare.Hauptfenster.MdiChildren
                       F.Close()
                   Next
                   ' With every child closed, these commands must run without an active child, and
                   ' the kind drops to 0.
                   Formulare.Hauptfenster.SpeichernToolStripMenuItem.PerformClick()
                   Formulare.Hauptfenster.KopierenToolStripMenuItem.PerformClick()
                   Formulare.Hauptfenster.RückgängigToolStripMenuItem.PerformClick()
                   Assert.Equal(0, Formulare.Hauptfenster.FensterArt)
               End Sub)
    End Sub
End Class
