''' <summary>
''' Hosts recipe, meal-plan and shopping-list child windows in an MDI frame and creates, opens,
''' saves, prints and edits them, and periodically re-checks a stored registration. Menu and toolbar
''' handlers hand off to one Projekt… routine per action. Each routine branches on FensterArt and
''' casts ActiveMdiChild to the matching child type, so FensterArt must always agree with the active
''' child. Documents are INI files reached through the single shared Ini object, whose Pfad is
''' switched between the settings file, the open document and the ingredient catalogue, so every
''' read or write must set Pfad first. Printing runs through one PrintPage handler; for recipes it
''' spreads output over several pages by keeping a block number, the last step and the last printed
''' line in fields that callers reset before each job. A timer counts RegZeit down and, at zero,
''' checks the stored password against one generated from the e-mail address and serial number.
''' </summary>
Public Class Hauptfenster
    ''' <summary>
    ''' Holds the type of the active child window: each child sets it when activated, and it is 0
    ''' once none is open. Save, print, clipboard and undo code cast ActiveMdiChild to this type.
    ''' </summary>
    Public FensterArt As Integer ' 0=Keins, 1=Rezept, 2=Speiseplan, 3=Einkaufsliste
    ''' <summary>
    ''' The one INI accessor shared by every method. Its Pfad is reassigned all the time (settings,
    ''' recipe, meal plan, ingredient catalogue), so any code that reads or writes after calling
    ''' another method must set Pfad again before it does.
    ''' </summary>
    Dim Ini As New IniDatei ' Neues Iniprojekt
    ''' <summary>
    ''' Set by Save As to force the file dialog even when the child already has a file name. It is
    ''' cleared only after the user confirms a file, so cancelling leaves it set and the next plain
    ''' Save also asks for a file.
    ''' </summary>
    Dim NeuerDateiname As Boolean
    'Drucker
    Dim LetztSchritt As Integer
    ''' <summary>
    ''' Text of the last recipe line actually drawn. On a continuation page the print code replays
    ''' its lines without drawing until this text comes round again, then resumes drawing with the
    ''' following line at the top margin. LetztSchritt, declared above, holds the step where the
    ''' step loop restarts.
    ''' </summary>
    Dim LetztZeile As String
    ''' <summary>
    ''' Recipe block where the next page resumes: 0 is title, picture and description, 1 the
    ''' ingredient list, 2 the steps, 3 nutrition and tip. Every block whose number is at least this
    ''' value runs again on the next PrintPage call.
    ''' </summary>
    Dim DruckBlock As Integer
    ''' <summary>
    ''' Pages requested so far in the current job. It is cleared by BeginPrint and by the callers at
    ''' job start, and it is only raised just before another page is requested.
    ''' </summary>
    Dim DruckSeite As Integer
    ''' <summary>
    ''' When False, the recipe print code walks its lines and moves OT without drawing anything, so
    ''' that it can find the resume point after a page break.
    ''' </summary>
    Dim Drucken As Boolean
    Const ndb As Integer = 5 ' Gesamtanzahl aller Druckblöcke (Je nach Datei andere Anzahl)

    ''' <summary>
    ''' Timer ticks left until the next registration check. It is loaded when the window starts and
    ''' written back when it closes, so the countdown carries over from one session to the next.
    ''' </summary>
    Dim RegZeit As Integer

    ' Neu !
    Private Sub NeuToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripButton.Click
        NeuesProjekt()
    End Sub

    ' Neu !
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        NeuesProjekt()
    End Sub

    ''' <summary>
    ''' Reuses FormatDialog as a type chooser: its three radio buttons select recipe, meal plan or
    ''' shopping list, and the chosen child is shown inside this window. FensterArt is set right
    ''' after Show, so that later handlers cast ActiveMdiChild to the right type.
    ''' </summary>
    Public Sub NeuesProjekt()
        ' FormatDialog Anzeigen:
        FormatDialog.Text = "Neues Projekt"
        FormatDialog.ShowDialog()

        ' Objekt festlegen:
        If FormatDialog.DialogResult = DialogResult.OK Then
            ' Each radio button is tested on its own. If more than one were checked, each checked
            ' type would open a window, and the last one would decide FensterArt.
            If FormatDialog.RadioButton1.Checked = True Then
                Dim NeuFenster As New Rezept
                NeuFenster.MdiParent = Me
                NeuFenster.Show()
                FensterArt = 1
                ' Undo and redo are enabled for recipes and meal plans, whose child classes supply
                ' Rückgängig and Wiederholen. Shopping lists turn both menu items off.
                RückgängigToolStripMenuItem.Enabled = True
                WiederholenToolStripMenuItem.Enabled = True
            End If
            If FormatDialog.RadioButton2.Checked = True Then
                Dim NeuFenster As New Speiseplan
                NeuFenster.MdiParent = Me
                NeuFenster.Show()
                FensterArt = 2
                RückgängigToolStripMenuItem.Enabled = True
                WiederholenToolStripMenuItem.Enabled = True
            End If
            If FormatDialog.RadioButton3.Checked = True Then
                Dim NeuFenster As New Einkauf
                NeuFenster.MdiParent = Me
                NeuFenster.Show()
                FensterArt = 3
                RückgängigToolStripMenuItem.Enabled = False
                WiederholenToolStripMenuItem.Enabled = False
            End If
        End If

    End Sub
    'Neu!
    Private Sub Hauptfenster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The settings path is built from the program folder, so the data folder must sit next to
        ' the executable. Reading RegZeit here primes the countdown that Timer1_Tick decrements.
        Ini.Pfad = My.Application.Info.DirectoryPath & "\data\Einstellungen.ini" 'Ini-Öffnen für Standarteinstellungen
        ' Val turns an empty or non-numeric entry into 0, so with no stored value the very first
        ' timer tick runs the registration check.
        RegZeit = Val(Ini.WertLesen("Einstellungen", "RegZeit", "", 1024)) ' Auslesen: Regzeit
    End Sub

    Private Sub SpeichernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernToolStripMenuItem.Click
        ProjektSpeichern()
    End Sub

    Private Sub SpeichernToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernToolStripButton.Click
        ProjektSpeichern()
    End Sub

    ''' <summary>
    ''' Writes the active child as INI keys. Recipes go to section "Rezept", with a count key
    ''' followed by 1-based numbered keys for ingredients and steps; meal plans go to "Speiseplan"
    ''' as a date plus 28 fields. The file is chosen through SaveFileDialog1 when the child has no
    ''' name yet or Save As has set NeuerDateiname, and otherwise the child's stored name is reused.
    ''' Shopping lists and an empty workspace write nothing.
    ''' </summary>
    Public Sub ProjektSpeichern()
        Dim I As Integer ' Laufvariable
        'Prüfen ob das Fester offen ist:

        Select Case FensterArt
            Case 0 ' Nichts offen
            Case 1
                ' The cast only succeeds when the active child really is a Rezept, so FensterArt
                ' must match the window that has focus.
                Dim AktFenster As Rezept = ActiveMdiChild

                ' Dateiname Prüfen:
                If AktFenster.Dateiname = "" Or NeuerDateiname = True Then
                    ' Dateinamen Auswählen:
                    SaveFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath & "\rezepte"
                    SaveFileDialog1.Filter = "Rezepte|*.rez"
                    SaveFileDialog1.FileName = ""
                    ' Abbrechen
                    If SaveFileDialog1.ShowDialog = DialogResult.Cancel Then Return
                    NeuerDateiname = False
                    ' Storing the chosen name on the child lets later plain saves go straight to
                    ' this file without asking.
                    AktFenster.Dateiname = SaveFileDialog1.FileName
                    ' Pfad must point at the target file before the first WertSchreiben, because
                    ' the shared Ini object was last aimed at another file.
                    Ini.Pfad = SaveFileDialog1.FileName
                Else
                    Ini.Pfad = AktFenster.Dateiname
                End If

                ' Rezept Speichern:
                Cursor = Cursors.WaitCursor
                Ini.WertSchreiben("Rezept", "Titel", AktFenster.TextBox1.Text)
                Ini.WertSchreiben("Rezept", "Bild", AktFenster.Bild)
                Ini.WertSchreiben("Rezept", "Beschreibung", AktFenster.TextBox3.Text)
                Ini.WertSchreiben("Rezept", "Portionen", AktFenster.NumericUpDown2.Value)
                ' The count is written before the rows so that the loader knows how many numbered
                ' ingredient keys to read. Numbered keys beyond this count are never read back.
                Ini.WertSchreiben("Rezept", "Zutaten", AktFenster.ListView1.Items.Count)
                ' Keys are numbered from 1 (ZutatAnzahl1, Zutat1, …) while ListView items start at
                ' 0, hence I - 1. Each row supplies five columns, the item text plus sub-items 1
                ' to 4, the last being the ingredient name; a row with fewer sub-items would throw
                ' here.
                For I = 1 To AktFenster.ListView1.Items.Count
                    Ini.WertSchreiben("Rezept", "ZutatAnzahl" & I, AktFenster.ListView1.Items(I - 1).Text)
                    Ini.WertSchreiben("Rezept", "ZutatEigenschaft1" & I, AktFenster.ListView1.Items(I - 1).SubItems(1).Text)
                    Ini.WertSchreiben("Rezept", "ZutatEinheit" & I, AktFenster.ListView1.Items(I - 1).SubItems(2).Text)
                    Ini.WertSchreiben("Rezept", "ZutatEigenschaft2" & I, AktFenster.ListView1.Items(I - 1).SubItems(3).Text)
                    Ini.WertSchreiben("Rezept", "Zutat" & I, AktFenster.ListView1.Items(I - 1).SubItems(4).Text)
                Next I
                ' Schritte is used from index 1 to SchrittAnzahl, matching the key numbers
                ' Schritt1 onwards. Only that many step boxes are saved, whatever else the array
                ' holds.
                Ini.WertSchreiben("Rezept", "Schritte", AktFenster.SchrittAnzahl)
                For I = 1 To AktFenster.SchrittAnzahl
                    Ini.WertSchreiben("Rezept", "Schritt" & I, AktFenster.Schritte(I).Text)
                Next I
                Ini.WertSchreiben("Rezept", "Kalorien", AktFenster.NumericUpDown3.Value)
                Ini.WertSchreiben("Rezept", "Fett", AktFenster.NumericUpDown4.Value)
                Ini.WertSchreiben("Rezept", "Kohlenhydrate", AktFenster.NumericUpDown5.Value)
                Ini.WertSchreiben("Rezept", "Eiweiß", AktFenster.NumericUpDown6.Value)
                Ini.WertSchreiben("Rezept", "Tipp", AktFenster.TextBox5.Text)
                Cursor = Cursors.Default
            Case 2
                Dim AktFenster As Speiseplan = ActiveMdiChild

                ' Dateiname Prüfen:
                If AktFenster.DateiName = "" Or NeuerDateiname = True Then
                    ' Dateinamen Auswählen:
                    SaveFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath & "\speisepläne"
                    SaveFileDialog1.Filter = "Speiseplane|*.spl"
                    SaveFileDialog1.FileName = ""
                    ' Abbrechen
                    If SaveFileDialog1.ShowDialog = DialogResult.Cancel Then Return
                    NeuerDateiname = False
                    AktFenster.DateiName = SaveFileDialog1.FileName
                    Ini.Pfad = SaveFileDialog1.FileName
                Else
                    Ini.Pfad = AktFenster.DateiName
                End If

                ' Speiseplan Speichern:
                Cursor = Cursors.WaitCursor
                ' The date is stored in its default string form and read back in ProjektÖffnen by
                ' implicit conversion, so both ends depend on the same culture settings.
                Ini.WertSchreiben("Speiseplan", "Datum", AktFenster.DateTimePicker1.Value)
                ' Exactly 28 dish fields, Speise(1) to Speise(28): four per day over seven days,
                ' in the order the print code lays out in the grid.
                For I = 1 To 28
                    Ini.WertSchreiben("Speiseplan", "Feld" & I, AktFenster.Speise(I).Text)
                Next I
                Cursor = Cursors.Default
            ' Shopping lists have no file format in this routine, so saving one writes nothing.
            Case 3
        End Select

    End Sub

    Private Sub SpeichernunterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernunterToolStripMenuItem.Click
        ' Setting the flag before the call makes ProjektSpeichern open the file dialog even when
        ' the child already knows its file.
        NeuerDateiname = True
        ProjektSpeichern()
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        ProjektÖffnen()
    End Sub

    Private Sub ÖffnenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripButton.Click
        ProjektÖffnen()
    End Sub

    ''' <summary>
    ''' Asks for a type with FormatDialog and then for a file, and only shows the new child once a
    ''' file is confirmed, so cancelling leaves no empty window. Recipes are read key by key from
    ''' section "Rezept". Each ingredient name is checked against the ingredient catalogue and
    ''' coloured blue on a match, and the step boxes and scroll range are sized to the step count.
    ''' Meal plans read a date and 28 fields, and FensterArt is set at the end of each branch.
    ''' </summary>
    Public Sub ProjektÖffnen()
        Dim SchrittAnzahl As Integer
        Dim NameZ As String
        Dim AnzahlO As Integer
        Dim Oberbegriff As Integer
        Dim OberbegriffN As String
        Dim ZutatMax As Integer
        Dim Zutat As Integer
        Dim ZutatenZahl As Integer
        Dim Z As Integer
        Dim Begriff As String

        ' FormatDialog Anzeigen:
        FormatDialog.Text = "Projekt Öffnen"
        FormatDialog.ShowDialog()

        ' Objekt festlegen:
        If FormatDialog.DialogResult = DialogResult.OK Then
            If FormatDialog.RadioButton1.Checked = True Then
                Dim NeuFenster As New Rezept
                OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath & "\rezepte"
                OpenFileDialog1.Filter = "Rezepte|*.rez"
                OpenFileDialog1.FileName = ""
                ' On cancel the new Rezept, which has not been shown yet, is simply dropped.
                If OpenFileDialog1.ShowDialog = DialogResult.Cancel Then Return
                NeuFenster.MdiParent = Me
                NeuFenster.Show()
                ' Remembering the path lets a later Save write back to the same file without
                ' asking.
                NeuFenster.Dateiname = OpenFileDialog1.FileName
                Ini.Pfad = OpenFileDialog1.FileName
                ' Rezept Einlesen:
                Cursor = Cursors.WaitCursor
                NeuFenster.TextBox1.Text = Ini.WertLesen("Rezept", "Titel", "", 1024)
                ' Bild keeps the picture path exactly as stored. The three branches below decide
                ' where the image is actually loaded from.
                NeuFenster.Bild = Ini.WertLesen("Rezept", "Bild", "", 1024)
                ' Fehler Lösen - Standarteinstellung
                If NeuFenster.Bild = "" Then
                    NeuFenster.PictureBox1.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "grafik", "gedeck.jpg"))
                ElseIf InStr(NeuFenster.Bild, "Visual Studio 2015") <> 0 Then ' Bei anderem Computer
                    Dim NeuText As String
                    Dim Stelle As Integer
                    Dim SLetzt As Integer
                    Dim JPG As String
                    NeuText = NeuFenster.Bild
                    ' Each pass deletes the first remaining backslash and remembers where it was.
                    ' Because the text shrinks each time, the last remembered position is where
                    ' the file name starts. Example: "C:\a\b.jpg" becomes "C:a\b.jpg" (SLetzt 3),
                    ' then "C:ab.jpg" (SLetzt 4), so Mid from 4 gives "b.jpg".
                    Do
                        Stelle = InStr(NeuText, "\")
                        If Stelle <> 0 Then
                            SLetzt = Stelle
                            NeuText = ZeichenLöschen(NeuText, Stelle, 1)
                        End If
                    Loop While Stelle <> 0
                    JPG = Mid(NeuText, SLetzt, Len(NeuText))
                    NeuFenster.PictureBox1.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "fotos", JPG))
                Else
                    ' Any other value is used as a full path. Image.FromFile throws when that file
                    ' does not exist.
                    NeuFenster.PictureBox1.Image = Image.FromFile(NeuFenster.Bild)
                End If
                NeuFenster.TextBox3.Text = Ini.WertLesen("Rezept", "Beschreibung", "", 1024)
                ' Val gives 0 for a missing key. The NumericUpDown throws if the value lies
                ' outside its Minimum and Maximum.
                NeuFenster.NumericUpDown2.Value = Val(Ini.WertLesen("Rezept", "Portionen", "", 1024))
                ' The count key decides how many numbered ingredient keys are read. If it is 0 or
                ' missing, no rows are added.
                ZutatenZahl = Val(Ini.WertLesen("Rezept", "Zutaten", "", 1024))
                For Z = 1 To ZutatenZahl
                    ' Pfad must be reset to the recipe file on every pass, because the catalogue
                    ' check at the end of the previous pass left it pointing at speiseplaner.ini.
                    Ini.Pfad = OpenFileDialog1.FileName
                    ' Items.Add creates row Z - 1. The four sub-items are added in the order the
                    ' saver wrote them, so column 4 ends up holding the ingredient name.
                    NeuFenster.ListView1.Items.Add(Ini.WertLesen("Rezept", "ZutatAnzahl" & Z, "", 1024))
                    NeuFenster.ListView1.Items(Z - 1).SubItems.Add(Ini.WertLesen("Rezept", "ZutatEigenschaft1" & Z, "", 1024))
                    NeuFenster.ListView1.Items(Z - 1).SubItems.Add(Ini.WertLesen("Rezept", "ZutatEinheit" & Z, "", 1024))
                    NeuFenster.ListView1.Items(Z - 1).SubItems.Add(Ini.WertLesen("Rezept", "ZutatEigenschaft2" & Z, "", 1024))
                    NameZ = Ini.WertLesen("Rezept", "Zutat" & Z, "", 1024)
                    NeuFenster.ListView1.Items(Z - 1).SubItems.Add(NameZ)
                    'Zutaten Prüfen:
                    Ini.Pfad = My.Application.Info.DirectoryPath & "\data\speiseplaner.ini"
                    ' Without turning this off, the ListView draws every sub-item in the row's
                    ' style and the blue colour set below would not appear.
                    NeuFenster.ListView1.Items(Z - 1).UseItemStyleForSubItems = False
                    'AnzahlO:
                    AnzahlO = Val(Ini.WertLesen("Zutaten", "Max", "", 1024))
                    ' Every term of every group is compared, and the search does not stop at a
                    ' hit. An exact text match colours column 4 blue: for example, a row named
                    ' "Mehl" turns blue if any group lists "Mehl" as one of its Begriff entries.
                    For Oberbegriff = 1 To AnzahlO
                        OberbegriffN = Ini.WertLesen("Zutaten", "Zutat" & Oberbegriff, "", 1024)
                        ZutatMax = Val(Ini.WertLesen(OberbegriffN, "Max", "", 1024))
                        For Zutat = 1 To ZutatMax
                            Begriff = Ini.WertLesen(OberbegriffN, "Begriff" & Zutat, "", 1024)
                            If Begriff = NameZ Then
                                NeuFenster.ListView1.Items(Z - 1).SubItems(4).ForeColor = Color.Blue
                            End If
                        Next Zutat
                    Next Oberbegriff
                Next Z
                ' Back to the recipe file after the catalogue lookups, before the remaining recipe
                ' keys are read.
                Ini.Pfad = OpenFileDialog1.FileName
                SchrittAnzahl = Val(Ini.WertLesen("Rezept", "Schritte", "", 1024))
                ' The child's own SchrittAnzahl must be set, so that saving and printing later
                ' cover the same number of steps.
                NeuFenster.SchrittAnzahl = SchrittAnzahl
                ' Schritte and SchrittZahlen are used from index 1. The file's step count must not
                ' exceed the number of boxes the child provides, or indexing throws.
                For Z = 1 To SchrittAnzahl
                    NeuFenster.Schritte(Z).Text = Ini.WertLesen("Rezept", "Schritt" & Z, "", 1024)
                    ' Step boxes and their number labels become visible only for the steps that
                    ' were loaded.
                    NeuFenster.Schritte(Z).Visible = True
                    NeuFenster.SchrittZahlen(Z).Visible = True
                Next Z
                ' Each step takes 66 pixels, and the scroll range and the add button follow the
                ' last step. Example: 3 steps give Maximum 3 * 66 + 28 = 226 and Button2.Top 3 *
                ' 66 + 19 = 217.
                NeuFenster.VScrollBar1.Maximum = SchrittAnzahl * 66 + 28
                NeuFenster.VScrollBar1.LargeChange = NeuFenster.VScrollBar1.Height
                NeuFenster.Button2.Top = SchrittAnzahl * 66 + 19
                ' Scrolling is switched on only when the content range exceeds one page of the
                ' bar, since LargeChange was just set to the bar's height.
                If NeuFenster.VScrollBar1.Maximum > NeuFenster.VScrollBar1.LargeChange Then NeuFenster.VScrollBar1.Enabled = True
                NeuFenster.NumericUpDown3.Value = Val(Ini.WertLesen("Rezept", "Kalorien", "", 1024))
                NeuFenster.NumericUpDown4.Value = Val(Ini.WertLesen("Rezept", "Fett", "", 1024))
                NeuFenster.NumericUpDown5.Value = Val(Ini.WertLesen("Rezept", "Kohlenhydrate", "", 1024))
                NeuFenster.NumericUpDown6.Value = Val(Ini.WertLesen("Rezept", "Eiweiß", "", 1024))
                NeuFenster.TextBox5.Text = Ini.WertLesen("Rezept", "Tipp", "", 1024)
                Cursor = Cursors.Default
                ' Set last, so handlers triggered after loading cast ActiveMdiChild to Rezept.
                FensterArt = 1
            End If
            If FormatDialog.RadioButton2.Checked = True Then
                Dim NeuFenster As New Speiseplan
                Dim Wann As Date
                OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath & "\speisepläne"
                OpenFileDialog1.Filter = "Speisepläne|*.spl"
                OpenFileDialog1.FileName = ""
                If OpenFileDialog1.ShowDialog = DialogResult.Cancel Then Return
                NeuFenster.MdiParent = Me
                NeuFenster.Show()
                NeuFenster.DateiName = OpenFileDialog1.FileName
                Ini.Pfad = OpenFileDialog1.FileName
                ' Speiseplan Einlesen:
                Cursor = Cursors.WaitCursor
                ' The stored text is converted implicitly to Date. An entry that does not parse as
                ' a date in the current culture throws here.
                Wann = Ini.WertLesen("Speiseplan", "Datum", "", 1024)
                NeuFenster.DateTimePicker1.Value = Wann
                ' The same 28 numbered fields that ProjektSpeichern writes.
                For I As Integer = 1 To 28
                    NeuFenster.Speise(I).Text = Ini.WertLesen("Speiseplan", "Feld" & I, "", 1024)
                Next I
                Cursor = Cursors.Default
                FensterArt = 2
            End If
        End If
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        ' Close raises Closing, where the remaining RegZeit is written back to the settings file.
        Close()


    End Sub

    ''' <summary>
    ''' Sets up the shared PrintDocument1 for the active child type and shows it in a print preview,
    ''' which then drives PrintPage itself. For recipes the paging fields are reset first, because
    ''' PrintPage resumes from whatever they hold.
    ''' </summary>
    Private Sub SeitenansichtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeitenansichtToolStripMenuItem.Click
        Using ppvDialog As New PrintPreviewDialog
            Select Case FensterArt
                Case 0
                    ' With nothing open there is nothing to preview, so the dialog is never shown.
                    Return
                Case 1
                    ' Paging must start at block 0 and step 1, with no resume line and with
                    ' drawing on. A state left over from an earlier preview or print would skip
                    ' content.
                    DruckBlock = 0
                    LetztSchritt = 1
                    LetztZeile = ""
                    DruckSeite = 0
                    Drucken = True

                    Dim AktFenster As Rezept = ActiveMdiChild
                    ' Recipes and shopping lists print in portrait, meal plans in landscape;
                    ' PrintPage sets the same orientation again for each page.
                    PrintDocument1.DefaultPageSettings.Landscape = False
                    PrintDocument1.DocumentName = AktFenster.Text
                Case 2
                    Dim AktFenster As Speiseplan = ActiveMdiChild
                    PrintDocument1.DefaultPageSettings.Landscape = True
                    PrintDocument1.DocumentName = AktFenster.Text
                Case 3
                    Dim AktFenster As Einkauf = ActiveMdiChild
                    PrintDocument1.DefaultPageSettings.Landscape = False
                    PrintDocument1.DocumentName = AktFenster.Text
            End Select
            ppvDialog.Document = PrintDocument1
            ' Monos Seitenansicht lässt ihren PreviewPrintController am Dokument zurück; danach
            ' druckte Drucken nichts mehr.
            Dim Druckart = PrintDocument1.PrintController
            ppvDialog.ShowDialog() ' Einstellungen Anzeigen:
            PrintDocument1.PrintController = Druckart
        End Using
    End Sub

    ''' <summary>
    ''' Draws one page in millimetre units for the active child type. Every text element borrows a
    ''' form control's font by parsing Font.ToString and takes its size from that control's height,
    ''' and labels on the child are filled with text so their widths can drive word wrapping.
    ''' Recipes can span pages: when OT passes 290 mm the handler records DruckBlock, sets Drucken
    ''' False and asks for another page, and the next call reruns from that block without drawing
    ''' until it meets LetztZeile. Meal plans and shopping lists never request a further page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim g As Graphics = e.Graphics
        Dim Linie As New Pen(Color.Black, 2)
        Dim fontHeight As Single
        Dim FontTeil As String
        Dim FontName As Integer
        Dim FontGröße As Integer
        Dim FontGrößeEnde As Integer
        Dim FontÜbergabe As String
        Dim FontVoll As String
        Dim FontEinheit As Integer
        Dim FontArt As Integer
        Dim FontArtEnde As Integer
        Dim FontArtÜbergabe As String
        Dim FontDruckGröße As Single
        Dim FontZeichensatz As Integer
        Dim DruckFarbe As Brush
        Dim FWidth, FHeight As Single
        Dim Rechteck As Rectangle
        Dim OL As Integer
        Dim OT As Integer
        Dim VTop As Integer
        Dim KommaPos As Integer
        Dim Ganz As Integer
        Dim SL As Integer
        Dim SF As Integer
        Dim P As String

        ' All positions below, including OL, OT, the picture sizes and the 290 mm limit, are in
        ' millimetres from here on.
        g.PageUnit = GraphicsUnit.Millimeter ' Graphicsunit Millimeter

        Select Case FensterArt
            Case 0
                ' With no child window the handler draws nothing, and the job ends after this
                ' page.
                Return
            Case 1
                PrintDocument1.DefaultPageSettings.Landscape = False
            Case 2
                PrintDocument1.DefaultPageSettings.Landscape = True
            Case 3
                PrintDocument1.DefaultPageSettings.Landscape = False
        End Select

        ' Druckbereich:
        Dim Bereich As RectangleF = g.VisibleClipBounds
        Dim Ränder As Printing.Margins = PrintDocument1.DefaultPageSettings.Margins
        Ränder.Left = 4
        Ränder.Top = 4
        Ränder.Right = 4
        Ränder.Bottom = 4
        Bereich.Offset(Ränder.Left, Ränder.Top)
        Bereich.Width = Bereich.Width - (Ränder.Left + Ränder.Right)
        Bereich.Height = Bereich.Height - (Ränder.Top + Ränder.Bottom)

        '' Standartwert festlegen:
        OL = 10
        OT = 10

        Select Case FensterArt
            Case 0 ' Nichts offen

            Case 1
                Dim AktFenster As Rezept = ActiveMdiChild

                ' Block 0 runs only on the first page of a job, because every page break sets
                ' DruckBlock to 1 or more.
                If DruckBlock <= 0 Then

                    ' Überschrift:
                    fontHeight = AktFenster.TextBox1.Height
                    ' Font.ToString has the form "[Font: Name=…, Size=…, Units=…, GdiCharSet=…,
                    ' GdiVerticalFont=…]". The InStr positions of the key words mark where each
                    ' value starts and ends.
                    FontTeil = AktFenster.TextBox1.Font.ToString
                    FontName = InStr(FontTeil, "Name")
                    FontGröße = InStr(FontTeil, "Size")
                    FontGrößeEnde = InStr(FontTeil, "Units")
                    FontArt = InStr(FontTeil, "GdiCharSet")
                    FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                    Ganz = InStr(FontTeil, "]")
                    ' The offsets skip the key and its "=", and drop the ", " before the next key.
                    ' Example: for "[Font: Name=Arial, Size=8.25, Units=3, GdiCharSet=1,
                    ' GdiVerticalFont=False]", Name is at 8 and Size at 20, so Mid from 13 with
                    ' length 20 - 8 - 7 = 5 gives "Arial"; with Units at 31, the size text is
                    ' Mid(25, 4) = "8.25".
                    FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                    FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                    KommaPos = InStr(FontVoll, ",")
                    If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                    FontDruckGröße = fontHeight / 1.27
                    ' The Units value becomes the GraphicsUnit of the printed font, and the
                    ' GdiCharSet value its character set.
                    FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                    FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                    ' The text after "GdiVerticalFont=" up to the closing "]" is "True" or
                    ' "False". Example: GdiVerticalFont at 54 and "]" at 75 give Mid(70, 5) =
                    ' "False".
                    FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                    ' From here FontArt is no longer a position; it holds the vertical-font flag
                    ' passed as the last Font argument.
                    If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True

                    ' An opaque black brush. DruckFarbe is created afresh for each element.
                    DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                    g.DrawString(AktFenster.TextBox1.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                    ' Moves below the title by its size less 16, so a larger title pushes the
                    ' picture further down.
                    OT = OT + FontDruckGröße - 16


                    ' Rezeptbild:
                    FWidth = 80
                    FHeight = 46
                    VTop = OT + FHeight
                    Rechteck = New Rectangle(OL, OT, FWidth, FHeight)
                    g.DrawImage(AktFenster.PictureBox1.Image, Rechteck)
                    ' The description is printed to the right of the picture, 2 mm after it.
                    OL = OL + FWidth + 2

                    ' Rezeptbeschreibung:
                    AktFenster.Label7.Text = "abcdefg"
                    fontHeight = AktFenster.Label7.Height
                    FontTeil = AktFenster.Label7.Font.ToString
                    FontName = InStr(FontTeil, "Name")
                    FontGröße = InStr(FontTeil, "Size")
                    FontGrößeEnde = InStr(FontTeil, "Units")
                    FontArt = InStr(FontTeil, "GdiCharSet")
                    FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                    Ganz = InStr(FontTeil, "]")
                    FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                    FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                    KommaPos = InStr(FontVoll, ",")
                    If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                    FontDruckGröße = fontHeight
                    FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                    FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                    FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                    If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True

                    DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))

                    ' Characters are appended one at a time to Label7, whose width then shows how
                    ' wide the text is so far. SL holds the current line's length up to and
                    ' including its last space, counted from SF, the number of characters already
                    ' printed. When the label reaches the limit, or the text ends, the part up to
                    ' SL is printed and cut off the front with ZeichenLöschen(…, 1, SL), and OT
                    ' moves down 5 mm.
                    AktFenster.Label7.Text = ""
                    SL = 0
                    SF = 0
                    For Q As Integer = 1 To Len(AktFenster.TextBox3.Text)
                        AktFenster.Label7.Text = AktFenster.Label7.Text & Mid(AktFenster.TextBox3.Text, Q, 1)
                        ' Example: for "Salz und Pfeffer" with nothing printed yet, the space at
                        ' position 9 sets SL = 9 - 0 = 9. An overflow at position 12 prints "Salz
                        ' und ", leaves "Pfe" in the label and raises SF to 9.
                        If Mid(AktFenster.TextBox3.Text, Q, 1) = " " Then SL = Q - SF ' Zeichen

                        ' The limit compares the label's right edge in pixels with 692. The final
                        ' character always prints whatever text remains.
                        If AktFenster.Label7.Left + AktFenster.Label7.Width > 692 Or Q = Len(AktFenster.TextBox3.Text) Then
                            If Q <> Len(AktFenster.TextBox3.Text) Then
                                g.DrawString(Mid(AktFenster.Label7.Text, 1, SL), New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                            Else
                                g.DrawString(AktFenster.Label7.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                            End If
                            AktFenster.Label7.Text = ZeichenLöschen(AktFenster.Label7.Text, 1, SL)
                            SF = SF + SL
                            OT = OT + 5
                        End If
                    Next Q
                    ' The next block starts at the left margin again, and below the picture if the
                    ' description was shorter than it.
                    OL = 10
                    If OT < VTop Then OT = VTop
                End If

                ' Block 1, the ingredient list, runs either after block 0 on the first page or on
                ' its own on a page resumed inside the list.
                If DruckBlock <= 1 Then

                    ' Zutatenliste:
                    AktFenster.Label8.Text = "Zutaten für " & AktFenster.NumericUpDown2.Value & " Portionen:"
                    fontHeight = AktFenster.Label8.Height
                    FontTeil = AktFenster.Label8.Font.ToString
                    FontName = InStr(FontTeil, "Name")
                    FontGröße = InStr(FontTeil, "Size")
                    FontGrößeEnde = InStr(FontTeil, "Units")
                    FontArt = InStr(FontTeil, "GdiCharSet")
                    FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                    Ganz = InStr(FontTeil, "]")
                    FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                    FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                    KommaPos = InStr(FontVoll, ",")
                    If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                    FontDruckGröße = fontHeight
                    FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                    FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                    FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                    If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                    DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                    ' While Drucken is False the heading is not drawn but OT still advances. That
                    ' does not matter, because OT goes back to 10 once the resume line is found.
                    If Drucken Then g.DrawString(AktFenster.Label8.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                    OT = OT + 7
                    ' Each ingredient row prints as one line: its non-empty columns joined by
                    ' single spaces in column order. Example: "200", "", "g", "", "Mehl" gives
                    ' "200 g Mehl ".
                    For R As Integer = 1 To AktFenster.ListView1.Items.Count
                        AktFenster.Label7.Text = ""
                        If AktFenster.ListView1.Items(R - 1).Text <> "" Then AktFenster.Label7.Text = AktFenster.ListView1.Items(R - 1).Text & " "
                        If AktFenster.ListView1.Items(R - 1).SubItems(1).Text <> "" Then AktFenster.Label7.Text = AktFenster.Label7.Text & AktFenster.ListView1.Items(R - 1).SubItems(1).Text & " "
                        If AktFenster.ListView1.Items(R - 1).SubItems(2).Text <> "" Then AktFenster.Label7.Text = AktFenster.Label7.Text & AktFenster.ListView1.Items(R - 1).SubItems(2).Text & " "
                        If AktFenster.ListView1.Items(R - 1).SubItems(3).Text <> "" Then AktFenster.Label7.Text = AktFenster.Label7.Text & AktFenster.ListView1.Items(R - 1).SubItems(3).Text & " "
                        If AktFenster.ListView1.Items(R - 1).SubItems(4).Text <> "" Then AktFenster.Label7.Text = AktFenster.Label7.Text & AktFenster.ListView1.Items(R - 1).SubItems(4).Text & " "
                        fontHeight = AktFenster.Label7.Height
                        FontTeil = AktFenster.Label7.Font.ToString
                        FontName = InStr(FontTeil, "Name")
                        FontGröße = InStr(FontTeil, "Size")
                        FontGrößeEnde = InStr(FontTeil, "Units")
                        FontArt = InStr(FontTeil, "GdiCharSet")
                        FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                        Ganz = InStr(FontTeil, "]")
                        FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                        FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                        KommaPos = InStr(FontVoll, ",")
                        If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                        FontDruckGröße = fontHeight
                        FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                        FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                        FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                        If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                        DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                        If Drucken Then g.DrawString(AktFenster.Label7.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                        OT = OT + 5
                        ' During hidden replay, a line equal to LetztZeile is the last line
                        ' printed on the previous page, so drawing switches back on and the next
                        ' line starts at the 10 mm top margin. While drawing, each printed line
                        ' becomes the new LetztZeile.
                        If Drucken = False Then
                            If AktFenster.Label7.Text = LetztZeile Then
                                Drucken = True
                                OT = 10 ' Top setzen
                                VTop = 10
                            End If
                        Else
                            LetztZeile = AktFenster.Label7.Text

                        End If
                        ' Past 290 mm the page is closed. DruckBlock 1 makes the next call restart
                        ' the list from its first row in hidden mode, and HasMorePages is True
                        ' because DruckSeite has just been raised to at least 1.
                        If OT > 290 Then
                            OT = 10
                            DruckBlock = 1
                            Drucken = False
                            DruckSeite = DruckSeite + 1
                            e.HasMorePages = DruckSeite <> 0
                            Return
                        End If
                    Next R
                    ' Once the whole list is done, the steps begin again from step 1.
                    LetztSchritt = 1

                End If
                ' A 5 mm gap between blocks, added even when the block before was skipped.
                OT = OT + 5
                ' Block 2, the preparation steps. The loop starts at LetztSchritt, the step that
                ' held the last printed line, so a break inside a step replays only that step's
                ' lines in hidden mode.
                If DruckBlock <= 2 Then

                    ' Zubereitung:
                    AktFenster.Label8.Text = "Zubereitung:"
                    fontHeight = AktFenster.Label8.Height
                    FontTeil = AktFenster.Label8.Font.ToString
                    FontName = InStr(FontTeil, "Name")
                    FontGröße = InStr(FontTeil, "Size")
                    FontGrößeEnde = InStr(FontTeil, "Units")
                    FontArt = InStr(FontTeil, "GdiCharSet")
                    FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                    Ganz = InStr(FontTeil, "]")
                    FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                    FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                    KommaPos = InStr(FontVoll, ",")
                    If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                    FontDruckGröße = fontHeight
                    FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                    FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                    FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                    If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                    DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                    If Drucken Then g.DrawString(AktFenster.Label8.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                    OT = OT + 7
                    ' Each step prints its number at 10 mm and its text wrapped from 35 mm. VTop
                    ' reserves at least 17 mm per step, so short steps stay apart.
                    For W As Integer = LetztSchritt To AktFenster.SchrittAnzahl
                        OL = 10
                        AktFenster.Label6.Text = W
                        fontHeight = AktFenster.Label6.Height
                        FontTeil = AktFenster.Label6.Font.ToString
                        FontName = InStr(FontTeil, "Name")
                        FontGröße = InStr(FontTeil, "Size")
                        FontGrößeEnde = InStr(FontTeil, "Units")
                        FontArt = InStr(FontTeil, "GdiCharSet")
                        FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                        Ganz = InStr(FontTeil, "]")
                        FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                        FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                        KommaPos = InStr(FontVoll, ",")
                        If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                        FontDruckGröße = fontHeight
                        FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                        FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                        FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                        If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                        Dim R, Gr, B As Byte
                        ' The number label's colour components are copied into an opaque brush, so
                        ' a step number coloured on screen prints in the same colour.
                        R = AktFenster.SchrittZahlen(W).ForeColor.R
                        Gr = AktFenster.SchrittZahlen(W).ForeColor.G
                        B = AktFenster.SchrittZahlen(W).ForeColor.B
                        DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, R, Gr, B))
                        If Drucken Then g.DrawString(AktFenster.Label6.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                        VTop = OT + 17
                        OL = 35
                        AktFenster.Label7.Text = "abcdefg"
                        fontHeight = AktFenster.Label7.Height
                        FontTeil = AktFenster.Label7.Font.ToString
                        FontName = InStr(FontTeil, "Name")
                        FontGröße = InStr(FontTeil, "Size")
                        FontGrößeEnde = InStr(FontTeil, "Units")
                        FontArt = InStr(FontTeil, "GdiCharSet")
                        FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                        Ganz = InStr(FontTeil, "]")
                        FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                        FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                        KommaPos = InStr(FontVoll, ",")
                        If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                        FontDruckGröße = fontHeight
                        FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                        FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                        FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                        If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                        DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                        AktFenster.Label7.Text = ""
                        SL = 0
                        SF = 0
                        For Q As Integer = 1 To Len(AktFenster.Schritte(W).Text)
                            AktFenster.Label7.Text = AktFenster.Label7.Text & Mid(AktFenster.Schritte(W).Text, Q, 1)
                            If Mid(AktFenster.Schritte(W).Text, Q, 1) = " " Then SL = Q - SF ' Zeichen

                            If AktFenster.Label7.Left + AktFenster.Label7.Width > 800 Or Q = Len(AktFenster.Schritte(W).Text) Then

                                If Q <> Len(AktFenster.Schritte(W).Text) Then
                                    If Drucken Then g.DrawString(Mid(AktFenster.Label7.Text, 1, SL), New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                                    OT = OT + 5
                                Else
                                    If Drucken Then g.DrawString(AktFenster.Label7.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                                    OT = OT + 9
                                End If
                                ' Same resume logic as for the ingredients; in addition,
                                ' LetztSchritt records the step of every printed line.
                                If Drucken = False Then
                                    If AktFenster.Label7.Text = LetztZeile Then
                                        Drucken = True
                                        OT = 10 ' Top setzen
                                        VTop = 10
                                    End If
                                Else
                                    LetztZeile = AktFenster.Label7.Text ' alte Zeile
                                    LetztSchritt = W
                                End If
                                ' A page break inside the steps: DruckBlock 2 makes the next page
                                ' resume at LetztSchritt.
                                If OT > 290 Then
                                    OT = 10
                                    DruckBlock = 2
                                    Drucken = False
                                    DruckSeite = DruckSeite + 1
                                    e.HasMorePages = DruckSeite <> 0
                                    Return
                                End If
                                ' The printed part is cut off only after the page-break check. On
                                ' a break the next call rebuilds the text from the step box
                                ' anyway.
                                AktFenster.Label7.Text = ZeichenLöschen(AktFenster.Label7.Text, 1, SL)
                                SF = SF + SL
                            End If
                        Next Q
                        ' A step takes at least the height VTop reserved for it, 17 mm below its
                        ' start.
                        If OT < VTop Then OT = VTop
                    Next W
                End If
                    ' Gap and left margin for the last block.
                    OT = OT + 5
                    OL = 10
                ' Block 3 prints the per-portion nutrition line and the wrapped tip. The tip can
                ' still break the page, setting DruckBlock 3.
                If DruckBlock <= 3 Then

                    ' Rezeptkalorien:
                    AktFenster.Label8.Text = "Pro Portion: " & AktFenster.NumericUpDown3.Value & " Kalorien, " & AktFenster.NumericUpDown4.Value & " g Fett, " & AktFenster.NumericUpDown5.Value & " g Kohlenhydrate, " & AktFenster.NumericUpDown6.Value & " g Eiweiß"
                    fontHeight = AktFenster.Label8.Height
                    FontTeil = AktFenster.Label8.Font.ToString
                    FontName = InStr(FontTeil, "Name")
                    FontGröße = InStr(FontTeil, "Size")
                    FontGrößeEnde = InStr(FontTeil, "Units")
                    FontArt = InStr(FontTeil, "GdiCharSet")
                    FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                    Ganz = InStr(FontTeil, "]")
                    FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                    FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                    KommaPos = InStr(FontVoll, ",")
                    If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                    FontDruckGröße = fontHeight
                    FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                    FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                    FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                    If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                    DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                    If Drucken Then g.DrawString(AktFenster.Label8.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                    OT = OT + 7

                    ' Tipp:
                    AktFenster.Label7.Text = "abcdefg"
                    fontHeight = AktFenster.Label7.Height
                    FontTeil = AktFenster.Label7.Font.ToString
                    FontName = InStr(FontTeil, "Name")
                    FontGröße = InStr(FontTeil, "Size")
                    FontGrößeEnde = InStr(FontTeil, "Units")
                    FontArt = InStr(FontTeil, "GdiCharSet")
                    FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                    Ganz = InStr(FontTeil, "]")
                    FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                    FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                    KommaPos = InStr(FontVoll, ",")
                    If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                    FontDruckGröße = fontHeight
                    FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                    FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                    FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                    If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                    DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                    AktFenster.Label7.Text = ""
                    SL = 0
                    SF = 0
                    For Q As Integer = 1 To Len(AktFenster.TextBox5.Text)
                        AktFenster.Label7.Text = AktFenster.Label7.Text & Mid(AktFenster.TextBox5.Text, Q, 1)
                        If Mid(AktFenster.TextBox5.Text, Q, 1) = " " Then SL = Q - SF ' Zeichen

                        ' The tip wraps against 835. Each line gets the same hidden-replay and
                        ' LetztZeile handling as the other blocks.
                        If AktFenster.Label7.Left + AktFenster.Label7.Width > 835 Or Q = Len(AktFenster.TextBox5.Text) Then
                            If Q <> Len(AktFenster.TextBox5.Text) Then
                                If Drucken Then g.DrawString(Mid(AktFenster.Label7.Text, 1, SL), New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                                OT = OT + 5
                            Else
                                If Drucken Then g.DrawString(AktFenster.Label7.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                                OT = OT + 9

                            End If
                            If Drucken = False Then
                                If AktFenster.Label7.Text = LetztZeile Then
                                    Drucken = True
                                    OT = 10 ' Top setzen
                                    VTop = 10
                                End If
                            Else
                                LetztZeile = AktFenster.Label7.Text
                            End If
                            ' A page break inside the tip makes the next page resume in block 3.
                            If OT > 290 Then
                                OT = 10
                                DruckBlock = 3
                                Drucken = False
                                DruckSeite = DruckSeite + 1
                                e.HasMorePages = DruckSeite <> 0
                                Return
                            End If
                        AktFenster.Label7.Text = ZeichenLöschen(AktFenster.Label7.Text, 1, SL)
                        SF = SF + SL
                    End If
                Next Q

                    If OT < VTop Then OT = VTop
                End If
                    'Blockzähler zurücksetzen
                    DruckBlock = 0
                    ' When all blocks finish without a break, the paging fields return to their
                    ' start values, so the next preview or print begins at block 0 with drawing
                    ' on.
                    LetztSchritt = 1
                    LetztZeile = ""
                    DruckSeite = 0
                    Drucken = True
            ' A meal-plan page holds a title line and a grid of six 48 mm columns by eight rows
            ' (one header row plus seven days) reaching down to 210 mm. Column headings, each
            ' day's date and picture, and the 28 dish fields wrapped into their cells are drawn
            ' into it.
            Case 2
                Dim AktFenster As Speiseplan = ActiveMdiChild
                fontHeight = AktFenster.Label1.Height
                FontTeil = AktFenster.Label1.Font.ToString
                FontName = InStr(FontTeil, "Name")
                FontGröße = InStr(FontTeil, "Size")
                FontGrößeEnde = InStr(FontTeil, "Units")
                FontArt = InStr(FontTeil, "GdiCharSet")
                FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                Ganz = InStr(FontTeil, "]")
                FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                KommaPos = InStr(FontVoll, ",")
                If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                ' The title uses twice the height of Label1 as its size.
                FontDruckGröße = fontHeight * 2
                FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                ' The DateTimePicker value is turned into text in its default format.
                P = "Speiseplan vom " & AktFenster.DateTimePicker1.Value & " " & AktFenster.Label1.Text
                g.DrawString(P, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                OT = OT + FontDruckGröße - 16
                VTop = OT
                Dim Breit As Integer = 48
                ' Row height is the space from the title's bottom to 210 mm shared over eight
                ' rows, rounded to Integer. Example: VTop 30 gives (210 - 30) / 8 = 22.5, stored
                ' as 22.
                Dim Hoch As Integer = (210 - VTop) / 8
                ' Five vertical lines at 48, 96, 144, 192 and 240 mm separate the six columns.
                For R As Integer = 1 To 5
                    g.DrawLine(Linie, R * Breit, VTop, R * Breit, 210)
                Next R
                ' Seven horizontal lines, each 5 mm above a row boundary, run across the full 297
                ' mm width.
                For T As Integer = 1 To 7
                    g.DrawLine(Linie, 0, T * Hoch + VTop - 5, 297, T * Hoch + VTop - 5)
                Next T
                ' Headings are centred in the first row. OT starts at mid-row and OL at the column
                ' centre Breit * (n + 0.5); then OL moves left by half the label's width divided
                ' by 2.54, and OT up by part of the font height.
                OT = VTop + Hoch / 2 - 5 ' GF
                OL = Breit / 2 ' GF
                AktFenster.Label2.Text = "Datum"
                fontHeight = AktFenster.Label2.Height
                ' Each heading measures its text in Label2 but takes its font from Label1.
                FontTeil = AktFenster.Label1.Font.ToString
                FontName = InStr(FontTeil, "Name")
                FontGröße = InStr(FontTeil, "Size")
                FontGrößeEnde = InStr(FontTeil, "Units")
                FontArt = InStr(FontTeil, "GdiCharSet")
                FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                Ganz = InStr(FontTeil, "]")
                FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                KommaPos = InStr(FontVoll, ",")
                If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                FontDruckGröße = fontHeight
                FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                OL = OL - AktFenster.Label2.Width / 2.54 / 2
                OT = OT - fontHeight / 2.54 / 2 'GF
                g.DrawString(AktFenster.Label2.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                OT = VTop + Hoch / 2 - 5 ' GF
                OL = Breit * 1.5 ' GF
                ' "Nahrungs" and "qualität" share one column as two lines, the first raised by a
                ' full font height and the second left at mid-row. "Dessert /" and "Kuchen" are
                ' paired the same way further on.
                AktFenster.Label2.Text = "Nahrungs"
                fontHeight = AktFenster.Label2.Height
                FontTeil = AktFenster.Label1.Font.ToString
                FontName = InStr(FontTeil, "Name")
                FontGröße = InStr(FontTeil, "Size")
                FontGrößeEnde = InStr(FontTeil, "Units")
                FontArt = InStr(FontTeil, "GdiCharSet")
                FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                Ganz = InStr(FontTeil, "]")
                FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                KommaPos = InStr(FontVoll, ",")
                If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                FontDruckGröße = fontHeight
                FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                OL = OL - AktFenster.Label2.Width / 2.54 / 2
                OT = OT - fontHeight / 2.54 'GF
                g.DrawString(AktFenster.Label2.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                OT = VTop + Hoch / 2 - 5 ' GF
                OL = Breit * 1.5 ' GF
                AktFenster.Label2.Text = "qualität"
                fontHeight = AktFenster.Label2.Height
                FontTeil = AktFenster.Label1.Font.ToString
                FontName = InStr(FontTeil, "Name")
                FontGröße = InStr(FontTeil, "Size")
                FontGrößeEnde = InStr(FontTeil, "Units")
                FontArt = InStr(FontTeil, "GdiCharSet")
                FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                Ganz = InStr(FontTeil, "]")
                FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                KommaPos = InStr(FontVoll, ",")
                If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                FontDruckGröße = fontHeight
                FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                OL = OL - AktFenster.Label2.Width / 2.54 / 2 'GF
                g.DrawString(AktFenster.Label2.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                OT = VTop + Hoch / 2 - 5 ' GF
                OL = Breit * 2.5 ' GF
                AktFenster.Label2.Text = "Frühstück"
                fontHeight = AktFenster.Label2.Height
                FontTeil = AktFenster.Label1.Font.ToString
                FontName = InStr(FontTeil, "Name")
                FontGröße = InStr(FontTeil, "Size")
                FontGrößeEnde = InStr(FontTeil, "Units")
                FontArt = InStr(FontTeil, "GdiCharSet")
                FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                Ganz = InStr(FontTeil, "]")
                FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                KommaPos = InStr(FontVoll, ",")
                If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                FontDruckGröße = fontHeight
                FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                OL = OL - AktFenster.Label2.Width / 2.54 / 2 'GF
                OT = OT - fontHeight / 2.54 / 2 'GF
                g.DrawString(AktFenster.Label2.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                OT = VTop + Hoch / 2 - 5 ' GF
                OL = Breit * 3.5 ' GF
                AktFenster.Label2.Text = "Mittagessen"
                fontHeight = AktFenster.Label2.Height
                FontTeil = AktFenster.Label1.Font.ToString
                FontName = InStr(FontTeil, "Name")
                FontGröße = InStr(FontTeil, "Size")
                FontGrößeEnde = InStr(FontTeil, "Units")
                FontArt = InStr(FontTeil, "GdiCharSet")
                FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                Ganz = InStr(FontTeil, "]")
                FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                KommaPos = InStr(FontVoll, ",")
                If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                FontDruckGröße = fontHeight
                FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                OL = OL - AktFenster.Label2.Width / 2.54 / 2 'GF
                OT = OT - fontHeight / 2.54 / 2 'GF
                g.DrawString(AktFenster.Label2.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                OT = VTop + Hoch / 2 - 5 ' GF
                OL = Breit * 4.5 ' GF
                AktFenster.Label2.Text = "Dessert /"
                fontHeight = AktFenster.Label2.Height
                FontTeil = AktFenster.Label1.Font.ToString
                FontName = InStr(FontTeil, "Name")
                FontGröße = InStr(FontTeil, "Size")
                FontGrößeEnde = InStr(FontTeil, "Units")
                FontArt = InStr(FontTeil, "GdiCharSet")
                FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                Ganz = InStr(FontTeil, "]")
                FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                KommaPos = InStr(FontVoll, ",")
                If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                FontDruckGröße = fontHeight
                FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                OL = OL - AktFenster.Label2.Width / 2.54 / 2 'GF
                OT = OT - fontHeight / 2.54 'GF
                g.DrawString(AktFenster.Label2.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                OT = VTop + Hoch / 2 - 5 ' GF
                OL = Breit * 4.5 ' GF
                AktFenster.Label2.Text = "Kuchen"
                fontHeight = AktFenster.Label2.Height
                FontTeil = AktFenster.Label1.Font.ToString
                FontName = InStr(FontTeil, "Name")
                FontGröße = InStr(FontTeil, "Size")
                FontGrößeEnde = InStr(FontTeil, "Units")
                FontArt = InStr(FontTeil, "GdiCharSet")
                FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                Ganz = InStr(FontTeil, "]")
                FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                KommaPos = InStr(FontVoll, ",")
                If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                FontDruckGröße = fontHeight
                FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                OL = OL - AktFenster.Label2.Width / 2.54 / 2 'GF
                g.DrawString(AktFenster.Label2.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                OT = VTop + Hoch / 2 - 5 ' GF
                OL = Breit * 5.5 ' GF
                AktFenster.Label2.Text = "Abendessen"
                fontHeight = AktFenster.Label2.Height
                FontTeil = AktFenster.Label1.Font.ToString
                FontName = InStr(FontTeil, "Name")
                FontGröße = InStr(FontTeil, "Size")
                FontGrößeEnde = InStr(FontTeil, "Units")
                FontArt = InStr(FontTeil, "GdiCharSet")
                FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                Ganz = InStr(FontTeil, "]")
                FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                KommaPos = InStr(FontVoll, ",")
                If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                FontDruckGröße = fontHeight
                FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                DruckFarbe = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
                OL = OL - AktFenster.Label2.Width / 2.54 / 2 'GF
                OT = OT - fontHeight / 2.54 / 2 'GF
                g.DrawString(AktFenster.Label2.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                Dim Datum As String
                ' For each day row the date field's text is split at its first line break. The
                ' part before it is printed raised, and the remainder lower in the same cell, both
                ' in the date field's colour.
                For Zeile As Integer = 1 To 7
                    OT = VTop + Hoch * (Zeile + 0.5) - 5 ' GF
                    OL = Breit / 2 ' GF
                    Datum = AktFenster.Datumsfelder(Zeile).Text
                    ' The field must contain a line break: with none, InStr returns 0 and Mid is
                    ' called with length -1, which throws.
                    Ganz = InStr(Datum, vbNewLine)
                    AktFenster.Label2.Text = Mid(Datum, 1, Ganz - 1)
                    Datum = ZeichenLöschen(Datum, 1, Ganz)
                    fontHeight = AktFenster.Label2.Height
                    FontTeil = AktFenster.Label1.Font.ToString
                    FontName = InStr(FontTeil, "Name")
                    FontGröße = InStr(FontTeil, "Size")
                    FontGrößeEnde = InStr(FontTeil, "Units")
                    FontArt = InStr(FontTeil, "GdiCharSet")
                    FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                    Ganz = InStr(FontTeil, "]")
                    FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                    FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                    KommaPos = InStr(FontVoll, ",")
                    If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                    FontDruckGröße = fontHeight
                    FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                    FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                    FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                    If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                    DruckFarbe = New SolidBrush(AktFenster.Datumsfelder(Zeile).ForeColor)
                    OL = OL - AktFenster.Label2.Width / 2.54 / 2 'GF
                    OT = OT - fontHeight / 2.54 'GF
                    g.DrawString(AktFenster.Label2.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                    'Datum:
                    OT = VTop + Hoch * (Zeile + 0.5) - 5 ' GF
                    OL = Breit / 2 ' GF
                    AktFenster.Label2.Text = Datum
                    OL = OL - AktFenster.Label2.Width / 2.54 / 2 'GF
                    OT = OT - fontHeight / 2.54 / 1.2 'GF
                    g.DrawString(AktFenster.Label2.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                    'Bild:
                    OT = VTop + Hoch * Zeile + 1 - 5 ' GF
                    OL = Breit * 1.5 - (Hoch - 2) / 2
                    FWidth = Hoch - 2
                    FHeight = Hoch - 2
                    Rechteck = New Rectangle(OL, OT, FWidth, FHeight)
                    g.DrawImage(AktFenster.Nahrung(Zeile).Image, Rechteck)
                Next Zeile

                'Speisen:
                Dim Fertig(4) As String ' Namens Array !!!
                ' Fertig(1) to Fertig(Ganz) hold the wrapped lines of one dish, and each cell has
                ' room for four lines Hoch / 4 apart; further lines run on below. Wrap state is
                ' reset for every field, and empty fields print nothing.
                For Q As Integer = 1 To 28
                    Ganz = 0
                    SL = 0
                    SF = 0
                    For eR As Integer = 1 To 4
                        Fertig(eR) = ""
                    Next eR
                    AktFenster.Label3.Text = ""

                    If AktFenster.Speise(Q).Text <> "" Then
                        ' ReDim without Preserve clears the array and sizes it to the text length
                        ' (at least 4). Since no text has more lines than characters, it cannot
                        ' overflow.
                        ReDim Fertig(Math.Max(4, Len(AktFenster.Speise(Q).Text)))
                        For Pos As Integer = 1 To Len(AktFenster.Speise(Q).Text)
                            AktFenster.Label3.Text = AktFenster.Label3.Text & Mid(AktFenster.Speise(Q).Text, Pos, 1)
                            ' Both a space and a hyphen count as break points. Here SL is an
                            ' absolute position in the text, unlike in the recipe code.
                            If Mid(AktFenster.Speise(Q).Text, Pos, 1) = " " Or Mid(AktFenster.Speise(Q).Text, Pos, 1) = "-" Then SL = Pos ' Zeichen

                            ' A line is cut at the last break when its measured width reaches the
                            ' column width less 8 mm. A word without a break stays whole.
                            If AktFenster.Label3.Width / 2.54 >= Breit - 8 And SL > SF Then
                                Ganz = Ganz + 1
                                ' The stored line is the text before the break character, which is
                                ' dropped. Example: with nothing taken yet (SF 0) and a break at
                                ' position 6, Mid(…, 1, 6 - 0 - 1) keeps the first five characters
                                ' and ZeichenLöschen removes six.
                                Fertig(Ganz) = Mid(AktFenster.Label3.Text, 1, SL - SF - 1)
                                AktFenster.Label3.Text = ZeichenLöschen(AktFenster.Label3.Text, 1, SL - SF)
                                SF = SL
                            End If
                            ' At the last character, whatever remains becomes the final line.
                            If Pos = Len(AktFenster.Speise(Q).Text) Then
                                Ganz = Ganz + 1
                                Fertig(Ganz) = AktFenster.Label3.Text ' Restwert
                            End If
                        Next Pos

                        If Ganz <> 0 Then
                            For R As Integer = 1 To Ganz
                                AktFenster.Label3.Text = Fertig(R)
                                fontHeight = AktFenster.Label3.Height
                                FontTeil = AktFenster.Label3.Font.ToString
                                FontName = InStr(FontTeil, "Name")
                                FontGröße = InStr(FontTeil, "Size")
                                FontGrößeEnde = InStr(FontTeil, "Units")
                                FontArt = InStr(FontTeil, "GdiCharSet")
                                FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                                Ganz = InStr(FontTeil, "]")
                                FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                                FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                                KommaPos = InStr(FontVoll, ",")
                                If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                                FontDruckGröße = fontHeight
                                FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                                FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                                FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                                If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True
                                ' The dish prints in its field's on-screen colour.
                                DruckFarbe = New SolidBrush(AktFenster.Speise(Q).ForeColor)
                                ' Horizontally, dish Q is centred in column ((Q - 1) Mod 4) + 2.5
                                ' (in units of Breit) less 3 mm; vertically it sits in day row
                                ' Int((Q - 1) / 4) + 1, each wrapped line R going Hoch / 4 lower.
                                ' Example: Q = 6 gives a centre of 3.5 * 48 = 168 mm under the
                                ' Mittagessen heading, in the second day row.
                                OL = Breit * (((Q - 1) Mod 4) + 2.5) - AktFenster.Label3.Width / 2.54 / 2 - 3 'GF
                                OT = VTop + Hoch * (Int((Q - 1) / 4) + 1) + Hoch / 4 * (R - 1) + 1 - 5  'GF
                                g.DrawString(AktFenster.Label3.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                            Next R
                        End If
                    End If
                Next Q
            ' The shopping list prints top-level tree nodes in blue and their children in black, 5
            ' mm further in, running down the page. Whenever OT passes 287 mm, printing continues
            ' in a new 52.5 mm column, so everything lands on a single page.
            Case 3
                Dim Versatz As Integer = 0
                Dim AktFenster As Einkauf = ActiveMdiChild


                ' Loop counters start at 1 while tree node collections start at 0, hence anzO - 1
                ' and anzU - 1.
                For anzO As Integer = 1 To AktFenster.TreeView1.Nodes.Count
                    OL = Versatz * 52.5 + 10
                    AktFenster.Label2.Text = AktFenster.TreeView1.Nodes(anzO - 1).Text

                    fontHeight = AktFenster.Label2.Height
                    ' Both levels take their font from Button4, while their sizes come from the
                    ' heights of Label2 and Label4, divided by 2.54.
                    FontTeil = AktFenster.Button4.Font.ToString
                    FontName = InStr(FontTeil, "Name")
                    FontGröße = InStr(FontTeil, "Size")
                    FontGrößeEnde = InStr(FontTeil, "Units")
                    FontArt = InStr(FontTeil, "GdiCharSet")
                    FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                    Ganz = InStr(FontTeil, "]")
                    FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                    FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                    KommaPos = InStr(FontVoll, ",")
                    If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                    FontDruckGröße = fontHeight / 2.54
                    FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                    FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                    FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                    If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True

                    DruckFarbe = New SolidBrush(System.Drawing.Color.Blue)
                    g.DrawString(AktFenster.Label2.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                    ' Each line advances by half the font size, in millimetres.
                    OT = OT + FontDruckGröße / 2
                    ' Overflow opens the next column through Versatz rather than a new page.
                    If OT > 287 Then
                        OT = 10
                        Versatz = Versatz + 1 ' LinksVersätzen
                    End If

                    For anzU As Integer = 1 To AktFenster.TreeView1.Nodes(anzO - 1).Nodes.Count

                        OL = Versatz * 52.5 + 15
                        AktFenster.Label4.Text = AktFenster.TreeView1.Nodes(anzO - 1).Nodes(anzU - 1).Text

                        fontHeight = AktFenster.Label4.Height
                        FontTeil = AktFenster.Button4.Font.ToString
                        FontName = InStr(FontTeil, "Name")
                        FontGröße = InStr(FontTeil, "Size")
                        FontGrößeEnde = InStr(FontTeil, "Units")
                        FontArt = InStr(FontTeil, "GdiCharSet")
                        FontArtEnde = InStr(FontTeil, "GdiVerticalFont")
                        Ganz = InStr(FontTeil, "]")
                        FontÜbergabe = Mid(FontTeil, FontName + 5, FontGröße - FontName - 7)
                        FontVoll = Mid(FontTeil, FontGröße + 5, FontGrößeEnde - FontGröße - 7)
                        KommaPos = InStr(FontVoll, ",")
                        If KommaPos <> 0 Then Mid(FontVoll, KommaPos, 1) = "."
                        FontDruckGröße = fontHeight / 2.54
                        FontEinheit = Val(Mid(FontTeil, FontGrößeEnde + 6, FontArt - FontGrößeEnde - 8))
                        FontZeichensatz = Val(Mid(FontTeil, FontArt + 11, FontArtEnde - FontArt - 13))
                        FontArtÜbergabe = Mid(FontTeil, FontArtEnde + 16, Ganz - FontArtEnde - 16)
                        If FontArtÜbergabe = "False" Then FontArt = False Else FontArt = True

                        DruckFarbe = New SolidBrush(System.Drawing.Color.Black)
                        g.DrawString(AktFenster.Label4.Text, New Font(FontÜbergabe, FontDruckGröße, FontStyle.Regular, FontEinheit, FontZeichensatz, FontArt), DruckFarbe, New Point(OL, OT))
                        OT = OT + FontDruckGröße / 2
                        If OT > 287 Then
                            OT = 10
                            Versatz = Versatz + 1 ' LinksVersätzen
                        End If

                    Next anzU

                Next anzO
        End Select
    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        ProjektDrucken()
    End Sub

    Private Sub DruckenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripButton.Click
        ProjektDrucken()
    End Sub

    ''' <summary>
    ''' Shows PrintDialog1 first. On OK it resets the recipe paging state and calls
    ''' PrintDocument1.Print, which raises BeginPrint and then PrintPage until HasMorePages is
    ''' False.
    ''' </summary>
    Public Sub ProjektDrucken()
        ' Shopping lists (3) are not printed from here.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            Select Case FensterArt
                Case 1
                    ' Same reset as for the preview. Without it, a DruckBlock left by an earlier
                    ' job would skip the opening blocks.
                    DruckBlock = 0
                    LetztSchritt = 1
                    LetztZeile = ""
                    DruckSeite = 0
                    Drucken = True

                    Dim AktFenster As Rezept = ActiveMdiChild
                    PrintDocument1.DefaultPageSettings.Landscape = False
                    PrintDocument1.DocumentName = AktFenster.Text
                    PrintDocument1.Print()
                Case 2
                    Dim AktFenster As Speiseplan = ActiveMdiChild
                    PrintDocument1.DefaultPageSettings.Landscape = True
                    PrintDocument1.DocumentName = AktFenster.Text
                    PrintDocument1.Print()
                Case 3
            End Select
        End If
    End Sub

    Private Sub PrintDocument1_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Runs once per job, before the first PrintPage, for both printing and preview. It clears
        ' only the page counter; the other paging fields are reset by the callers.
        DruckSeite = 0
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        ProjektEinfügen()
    End Sub

    Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click
        ' Info Dialogfeld anzeigen
        AboutBox1.ShowDialog()
    End Sub

    Private Sub InhaltToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InhaltToolStripMenuItem.Click
        ' Hilfe anzeigen
        Hilfe.Show()

    End Sub

    Private Sub HilfeToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripButton.Click
        ' Hilfe anzeigen
        Hilfe.Show()
    End Sub

    Private Sub IndexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexToolStripMenuItem.Click

        ' Hilfe anzeigen
        Hilfe.Show()

        ' Index vorbereiten
        Hilfe.IndexStart()

    End Sub

    Private Sub SuchenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuchenToolStripMenuItem.Click

        ' Hilfe anzeigen
        Hilfe.Show()

        ' Suche vorbereiten
        Hilfe.SuchStart()

    End Sub

    Private Sub AnpassenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnpassenToolStripMenuItem.Click

        ' Anpassdialog anzeigen
        AnpassDialog.ShowDialog()

    End Sub

    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ProjektAusschneiden()
    End Sub

    Private Sub AusschneidenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripButton.Click
        ProjektAusschneiden()
    End Sub

    ''' <summary>
    ''' Puts Text on the clipboard. Clipboard.SetText rejects an empty string, so an empty field
    ''' leaves the clipboard as it is.
    ''' </summary>
    Private Sub InZwischenablage(ByVal Text As String)
        If Text <> "" Then Clipboard.SetText(Text)
    End Sub

    ''' <summary>
    ''' Copies the field named by EingabeFeld to the clipboard and empties it.
    ''' </summary>
    Public Sub ProjektAusschneiden()
        Select Case FensterArt
            Case 1
                Dim AktFenster As Rezept = ActiveMdiChild

                ' Eingabefeld Prüfen:
                Select Case AktFenster.EingabeFeld
                    ' EingabeFeld 1 to 7 name fixed controls, and 8 to 106 name Schritte(1) to
                    ' Schritte(99) through the -7 offset. Other values do nothing. Example:
                    ' EingabeFeld 10 cuts Schritte(3).
                    Case 1 'Überschrift
                        InZwischenablage(AktFenster.TextBox1.Text)
                        AktFenster.TextBox1.Text = ""
                    Case 2 'Beschreibung
                        InZwischenablage(AktFenster.TextBox3.Text)
                        AktFenster.TextBox3.Text = ""
                    Case 3 'Anzahl
                        InZwischenablage(AktFenster.ComboBox1.Text)
                        AktFenster.ComboBox1.Text = ""
                    Case 4 'Eigenschaft 1
                        InZwischenablage(AktFenster.ComboBox2.Text)
                        AktFenster.ComboBox2.Text = ""
                    Case 5 'Einheit
                        InZwischenablage(AktFenster.ComboBox3.Text)
                        AktFenster.ComboBox3.Text = ""
                    Case 6 'Zutat
                        InZwischenablage(AktFenster.TextBox2.Text)
                        AktFenster.TextBox2.Text = ""
                    Case 7 ' Tipp
                        InZwischenablage(AktFenster.TextBox5.Text)
                        AktFenster.TextBox5.Text = ""
                    Case 8 To 106 ' Schritt
                        InZwischenablage(AktFenster.Schritte(AktFenster.EingabeFeld - 7).Text)
                        AktFenster.Schritte(AktFenster.EingabeFeld - 7).Text = ""
                End Select
            Case 2
                Dim AktFenster As Speiseplan = ActiveMdiChild
                ' Eingabefeld Prüfen:
                InZwischenablage(AktFenster.Speise(AktFenster.SpeiseIndex).Text)
                AktFenster.Speise(AktFenster.SpeiseIndex).Text = ""
            Case 3
                Dim AktFenster As Einkauf = ActiveMdiChild
                ' For shopping lists, 1 is ComboBox2 and 2 is TextBox2; any other value is
                ' ignored.
                Select Case AktFenster.EingabeFeld
                    Case 1
                        InZwischenablage(AktFenster.ComboBox2.Text)
                        AktFenster.ComboBox2.Text = ""
                    Case 2
                        InZwischenablage(AktFenster.TextBox2.Text)
                        AktFenster.TextBox2.Text = ""
                End Select
        End Select
    End Sub

    Private Sub KopierenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripButton.Click
        ProjektKopieren()
    End Sub

    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        ProjektKopieren()
    End Sub

    ''' <summary>
    ''' Uses the same field mapping as cutting, without clearing the field. An empty field leaves
    ''' the clipboard unchanged, through InZwischenablage.
    ''' </summary>
    Public Sub ProjektKopieren()
        Select Case FensterArt
            Case 1
                Dim AktFenster As Rezept = ActiveMdiChild

                ' Eingabefeld Prüfen:
                If AktFenster.EingabeFeld = 1 Then InZwischenablage(AktFenster.TextBox1.Text) 'Überschrift
                If AktFenster.EingabeFeld = 2 Then InZwischenablage(AktFenster.TextBox3.Text) 'Beschreibung
                If AktFenster.EingabeFeld = 3 Then InZwischenablage(AktFenster.ComboBox1.Text) ' Anzahl
                If AktFenster.EingabeFeld = 4 Then InZwischenablage(AktFenster.ComboBox2.Text) ' Eigenschaft 1
                If AktFenster.EingabeFeld = 5 Then InZwischenablage(AktFenster.ComboBox3.Text) ' Einheit
                If AktFenster.EingabeFeld = 6 Then InZwischenablage(AktFenster.TextBox2.Text) 'Zutat
                If AktFenster.EingabeFeld = 7 Then InZwischenablage(AktFenster.TextBox5.Text) ' Tipp
                ' 8 to 106 covers steps 1 to 99 through the -7 offset.
                If AktFenster.EingabeFeld >= 8 And AktFenster.EingabeFeld <= 106 Then InZwischenablage(AktFenster.Schritte(AktFenster.EingabeFeld - 7).Text) ' Schritt
            Case 2
                Dim AktFenster As Speiseplan = ActiveMdiChild

                ' Eingabefeld Prüfen:
                InZwischenablage(AktFenster.Speise(AktFenster.SpeiseIndex).Text)
            Case 3
                Dim AktFenster As Einkauf = ActiveMdiChild
                If AktFenster.EingabeFeld = 1 Then InZwischenablage(AktFenster.ComboBox2.Text) 'Einheit
                If AktFenster.EingabeFeld = 2 Then InZwischenablage(AktFenster.TextBox2.Text) 'Zutat
        End Select

    End Sub

    Private Sub EinfügenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripButton.Click
        ProjektEinfügen()
    End Sub

    ''' <summary>
    ''' Replaces the whole text of the focused field with the clipboard text rather than inserting
    ''' at the caret. Clipboard.GetText returns an empty string when the clipboard holds no text,
    ''' which then empties the field.
    ''' </summary>
    Public Sub ProjektEinfügen()
        Select Case FensterArt
            Case 1
                Dim AktFenster As Rezept = ActiveMdiChild

                ' Eingabefeld Prüfen:
                If AktFenster.EingabeFeld = 1 Then AktFenster.TextBox1.Text = Clipboard.GetText() 'Überschrift
                If AktFenster.EingabeFeld = 2 Then AktFenster.TextBox3.Text = Clipboard.GetText() 'Beschreibung
                If AktFenster.EingabeFeld = 3 Then AktFenster.ComboBox1.Text = Clipboard.GetText() 'Anzahl
                If AktFenster.EingabeFeld = 4 Then AktFenster.ComboBox2.Text = Clipboard.GetText() 'Eigenschaft 1
                If AktFenster.EingabeFeld = 5 Then AktFenster.ComboBox3.Text = Clipboard.GetText() 'Einheit
                If AktFenster.EingabeFeld = 6 Then AktFenster.TextBox2.Text = Clipboard.GetText() 'Zutat
                If AktFenster.EingabeFeld = 7 Then AktFenster.TextBox5.Text = Clipboard.GetText() ' Tipp
                'Schritte:
                If AktFenster.EingabeFeld >= 8 And AktFenster.EingabeFeld <= 106 Then AktFenster.Schritte(AktFenster.EingabeFeld - 7).Text = Clipboard.GetText() 'Schritt
            Case 2
                Dim AktFenster As Speiseplan = ActiveMdiChild

                ' Eingabefeld Prüfen:
                AktFenster.Speise(AktFenster.SpeiseIndex).Text = Clipboard.GetText()
            Case 3
                Dim AktFenster As Einkauf = ActiveMdiChild
                If AktFenster.EingabeFeld = 1 Then AktFenster.ComboBox2.Text = Clipboard.GetText() 'Einheit
                If AktFenster.EingabeFeld = 2 Then AktFenster.TextBox2.Text = Clipboard.GetText() 'Zutat
        End Select
    End Sub

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undo is handed to the child window. Shopping lists and an empty workspace do nothing,
        ' which matches the menu items NeuesProjekt disables for shopping lists.
        Select Case FensterArt
            Case 1
                Dim AktFenster As Rezept = ActiveMdiChild

                AktFenster.Rückgängig()
            Case 2
                Dim AktFenster As Speiseplan = ActiveMdiChild

                AktFenster.Rückgängig()
        End Select
    End Sub

    Private Sub WiederholenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WiederholenToolStripMenuItem.Click
        Select Case FensterArt
            Case 1
                Dim AktFenster As Rezept = ActiveMdiChild

                AktFenster.Wiederholen()
            Case 2
                Dim AktFenster As Speiseplan = ActiveMdiChild

                AktFenster.Wiederholen()
        End Select
    End Sub

    Private Sub AlleauswählenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlleauswählenToolStripMenuItem.Click
        ' Shopping lists have no branch here, so Select All does nothing for them.
        Select Case FensterArt
            Case 1
                Dim AktFenster As Rezept = ActiveMdiChild

                ' Eingabefeld Prüfen:
                If AktFenster.EingabeFeld = 1 Then AktFenster.TextBox1.SelectAll() 'Überschrift
                If AktFenster.EingabeFeld = 2 Then AktFenster.TextBox3.SelectAll() 'Beschreibung
                If AktFenster.EingabeFeld = 3 Then AktFenster.ComboBox1.SelectAll() ' Anzahl
                If AktFenster.EingabeFeld = 4 Then AktFenster.ComboBox2.SelectAll() ' Eigenschaft 1
                If AktFenster.EingabeFeld = 5 Then AktFenster.ComboBox3.SelectAll() ' Einheit
                If AktFenster.EingabeFeld = 6 Then AktFenster.TextBox2.SelectAll() 'Zutat
                If AktFenster.EingabeFeld = 7 Then AktFenster.TextBox5.SelectAll() ' Tipp
                If AktFenster.EingabeFeld >= 8 And AktFenster.EingabeFeld <= 106 Then AktFenster.Schritte(AktFenster.EingabeFeld - 7).SelectAll() ' Schritt
            Case 2
                Dim AktFenster As Speiseplan = ActiveMdiChild

                ' Eingabefeld Prüfen:
                AktFenster.Speise(AktFenster.SpeiseIndex).SelectAll()
        End Select

    End Sub

    ''' <summary>
    ''' Maps a row Zeile to an offset that depends on VonZeile; the Integer result rounds the halves
    ''' from case 2 to the nearest even number. Example: VonZeile 2 with Zeile 4 gives 2.5, returned
    ''' as 2, and with Zeile 5 gives 3.5, returned as 4. VonZeile 3 gives Zeile - 2, and 1 or any
    ''' other value gives 0.
    ''' </summary>
    Public Function FeldZeile(ByVal Zeile As Integer, ByVal VonZeile As Integer) As Integer
        Select Case VonZeile
            Case 1
                FeldZeile = 0
            Case 2
                FeldZeile = (-3 / 2) + Zeile
            Case 3
                FeldZeile = -2 + Zeile
            Case Else
                FeldZeile = 0
        End Select
    End Function

    'Optionen!
    Private Sub OptionenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OptionenToolStripMenuItem.Click
        Einstellungen.ShowDialog()
    End Sub
    ''' <summary>
    ''' Each tick lowers RegZeit by one. At zero or below it reloads password, e-mail and serial
    ''' from the settings file, and unless they are present and Passwortok accepts them, it shows
    ''' LoginForm1 modally. Either way the countdown then restarts.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim Pass As String
        Dim Mail As String
        Dim Serie As Integer
        Dim lol As Boolean
        RegZeit = RegZeit - 1
        If RegZeit <= 0 Then
            ' Pfad is set again because the shared Ini may have been pointed at a document or at
            ' the catalogue since the last check.
            Ini.Pfad = My.Application.Info.DirectoryPath & "\data\einstellungen.ini"
            Pass = Ini.WertLesen("Einstellungen", "Passwort", "", 1024)
            Mail = Ini.WertLesen("Einstellungen", "E-Mail", "", 1024)
            ' Val makes a missing serial 0, which still takes part in the generated password.
            Serie = Val(Ini.WertLesen("Einstellungen", "Serie", "", 1024)) ' unnötig
            ' An empty password or e-mail goes straight to the login form without calling
            ' Passwortok.
            If Pass = "" Or Mail = "" Then
                lol = False
            Else
                If Passwortok(Pass, Mail, Serie) Then
                    lol = True
                Else
                    lol = False
                End If
            End If
            If lol = False Then
                ' The timer is stopped while the modal login form runs, because Windows Forms
                ' timers keep ticking inside a modal dialog's message loop and would otherwise
                ' re-enter this handler.
                Timer1.Enabled = False
                LoginForm1.ShowDialog() ' zum anmelden drücken
                Timer1.Enabled = True
            End If
            ' 600 ticks until the next check.
            RegZeit = 10 * 60
        End If
    End Sub

    ''' <summary>
    ''' Builds the expected password and compares it exactly with Pass. The first part takes the
    ''' e-mail characters at prime positions 2, 3, 5, 7 and so on; each character code Mod 36 is
    ''' turned into a digit or capital letter by PassZeichen, and the loop stops at the first prime
    ''' beyond the e-mail length. The second part writes Serie as six base-36 digits, most
    ''' significant first.
    ''' </summary>
    Public Function Passwortok(Pass As String, Mail As String, Serie As Integer) As Boolean
        Dim Generiert = "" 'das generierte Passwort
        Dim PrimZ As Integer = 0 'die Position des Primzahlen-Arrays
        Dim Ziffer As Integer
        Do
            PrimZ = NächstePrimzahl(PrimZ) 'die Position des Primzahlen-Arrays
            If PrimZ <= Len(Mail) Then
                ' Example: the character "b" has code 98, and 98 Mod 36 = 26, which PassZeichen
                ' turns into "Q".
                Ziffer = Asc(Mid(Mail, PrimZ, 1)) Mod 36
                Generiert = Generiert & PassZeichen(Ziffer)
            End If
        Loop While PrimZ <= Len(Mail)
        ' Divisor runs from 5 down to 0, so digits for 36^5 down to 36^0 are appended. Example:
        ' Serie 37 gives "000011", so with the e-mail "ab" the whole expected password is
        ' "Q000011".
        Dim SerieRest As Integer = Serie
        Dim Divisor As Integer = 6
        Do
            Divisor = Divisor - 1
            ' Int truncates downward, and SerieRest then loses that digit's value before the next
            ' place is taken.
            Ziffer = Int(SerieRest / (36 ^ Divisor))
            Generiert = Generiert & PassZeichen(Ziffer)
            SerieRest = SerieRest - 36 ^ Divisor * Ziffer
        Loop While Divisor <> 0
        If Pass = Generiert Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the next prime for any prime from 2 to 31. Any other input, including the starting
    ''' 0, gives 2.
    ''' </summary>
    Public Function NächstePrimzahl(VorZahl As Integer) As Integer
        Select Case VorZahl
            Case 2
                NächstePrimzahl = 3
            Case 3
                NächstePrimzahl = 5
            Case 5
                NächstePrimzahl = 7
            Case 7
                NächstePrimzahl = 11
            Case 11
                NächstePrimzahl = 13
            Case 13
                NächstePrimzahl = 17
            Case 17
                NächstePrimzahl = 19
            Case 19
                NächstePrimzahl = 23
            Case 23
                NächstePrimzahl = 29
            Case 29
                NächstePrimzahl = 31
            Case 31
                NächstePrimzahl = 37
            Case Else
                NächstePrimzahl = 2
        End Select
    End Function

    ''' <summary>
    ''' Values outside 0 to 35, for example a leading digit from a serial of 36^6 or more, or a
    ''' negative serial, produce a hyphen.
    ''' </summary>
    Public Function PassZeichen(ZeichenNr As Integer) As Char
        Select Case ZeichenNr
            Case 0 To 9
                PassZeichen = Chr(ZeichenNr + 48) ' 48 entspricht 0
            Case 10 To 35
                PassZeichen = Chr(ZeichenNr + 55) ' 55 entspricht A abzüglich 10
            Case Else
                PassZeichen = "-"
        End Select
    End Function

    ''' <summary>
    ''' Stores the remaining countdown so that a restart does not reset the interval. Pfad must be
    ''' set again because the shared Ini may still point at a document.
    ''' </summary>
    Private Sub Hauptfenster_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Ini.Pfad = My.Application.Info.DirectoryPath & "\data\Einstellungen.ini"
        Ini.WertSchreiben("Einstellungen", "RegZeit", RegZeit)
    End Sub
End Class
