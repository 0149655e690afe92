''' <summary>Der Wochenspeiseplan über die Menüs des Hauptfensters.</summary>
Public Class SpeiseplanTests
    ''' <summary>
    ''' Each Ablauf thread has its own default form instances, so this property reads the main
    ''' window afresh every time instead of keeping it.
    ''' </summary>
    Private ReadOnly Property H As Hauptfenster
        Get
            Return Formulare.Hauptfenster
        End Get
    End Property

    ' Datei > Neu > Speiseplan.
    Private Function NeuerPlan() As Speiseplan
        ' RadioButton2 chooses the meal plan kind in the format dialog.
        Return NeuesFenster(Formulare.FormatDialog.RadioButton2)
    End Function

    <Fact>
    Public Sub NeuÖffnetEineLeereWocheUndDieTageFolgenDemDatum()
        Ablauf(Sub()
                   Dim Plan = NeuerPlan()
                   Assert.Equal(2, H.FensterArt)
                   ' The first array element is skipped; the fields in use are numbered 1 to 28,
                   ' as the loops below show.
                   Assert.All(Plan.Speise.Skip(1), Sub(Feld) Assert.Equal("", Feld.Text))
                   Assert.Equal(Today, Plan.DateTimePicker1.Value)
                   ' Moving the start date changes the seventh date field to six days later,
                   ' written as weekday and date, and Label1 to "bis" followed by that date.
                   Plan.DateTimePicker1.Value = #3/2/2026#
                   ' Der Druck teilt Wochentag und Datum an vbNewLine.
                   Assert.Equal(Format(#3/8/2026#, "dddd") & vbNewLine & #3/8/2026#.ToShortDateString(), Plan.Datumsfelder(7).Text)
                   Assert.Equal("bis " & #3/8/2026#.ToShortDateString(), Plan.Label1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub JedesSpeisefeldStehtInDerZeileSeinesTagesUndDerSpalteSeinerMahlzeit()
        Ablauf(Sub()
                   Dim Plan = NeuerPlan()
                   ' Feld Q: Tag Int((Q - 1) / 4) + 1, Spalte (Q - 1) Mod 4, wie der Druck es liest.
                   Dim Titel() As String = {"Frühstück", "Mittagessen", "Dessert / Kuchen", "Abendessen"}
                   ' Worked case: for Q=6, Int(5/4)+1 gives day 2 and 5 Mod 4 gives column 1,
                   ' Mittagessen; for Q=28 it is day 7, Abendessen.
                   For Q As Integer = 1 To 28
                       Dim Tag = Plan.Datumsfelder(Int((Q - 1) / 4) + 1)
                       Dim Mahlzeit = Titel((Q - 1) Mod 4)
                       ' Single fails if a meal heading is missing or appears twice, so each title
                       ' must be exactly one label.
                       Dim Kopf = Plan.Controls.OfType(Of Label).Single(Function(L) L.Text = Mahlzeit)
                       ' The field's vertical centre must lie within its date field, and its
                       ' horizontal centre within its meal heading.
                       Assert.InRange(Plan.Speise(Q).Top + Plan.Speise(Q).Height \ 2, Tag.Top, Tag.Bottom)
                       Assert.InRange(Plan.Speise(Q).Left + Plan.Speise(Q).Width \ 2, Kopf.Left, Kopf.Right)
                       Assert.False(Plan.Speise(Q).ReadOnly)
                       ' Focusing a field must set SpeiseIndex to that field's number.
                       Plan.Speise(Q).Focus()
                       Assert.Equal(Q, Plan.SpeiseIndex)
                   Next Q
               End Sub)
    End Sub

    <Theory>
    <InlineData("de-DE")>
    <InlineData("en-US")>
    Public Sub SpeichernUnterSpeichernUndÖffnenGebenDatumUndSpeisenZurück(ByVal Kultur As String)
        ' File.Delete does nothing when the file is absent, so a first run starts cleanly and
        ' later runs never reuse an old file.
        Dim Pfad = IO.Path.Combine(Programmordner(), "speisepläne", "woche-" & Kultur & ".spl")
        IO.File.Delete(Pfad)
        Ablauf(Sub()
                   ' The culture is set on the Ablauf thread, where the forms run, so saving and
                   ' loading must give back the same date under both date formats.
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(Kultur)
                   Dim Plan = NeuerPlan()
                   Plan.DateTimePicker1.Value = #3/2/2026#
                   Plan.Speise(1).Text = "Müsli mit Äpfeln"
                   Plan.Speise(6).Text = "Linseneintopf"
                   DateiWählen(H.SaveFileDialog1, Pfad)
                   H.SpeichernunterToolStripMenuItem.PerformClick()
                   ' Mit Dateinamen speichert Speichern ohne Dialog.
                   Plan.Speise(28).Text = "Brot, Käse"
                   ' No dialog answer is queued for this click; if Save opened a dialog, the run
                   ' would hang until the two-minute timeout in Ablauf.
                   H.SpeichernToolStripMenuItem.PerformClick()
                   ' The closed plan's fields, including field 28 changed after Save As, serve as
                   ' the expected values for the reopened plan.
                   Plan.Close()

                   ' No radio button is set here; RadioButton2 is still checked on this thread's
                   ' format dialog from NeuerPlan.
                   Klicken(Formulare.FormatDialog, Formulare.FormatDialog.OK_Button)
                   DateiWählen(H.OpenFileDialog1, Pfad)
                   H.ÖffnenToolStripMenuItem.PerformClick()
                   Dim Neu As Speiseplan = H.ActiveMdiChild
                   ' NotSame ensures that opening created a new form instead of returning the
                   ' closed one.
                   Assert.NotSame(Plan, Neu)
                   Assert.Equal(#3/2/2026#, Neu.DateTimePicker1.Value)
                   Assert.StartsWith(Format(#3/2/2026#, "dddd"), Neu.Datumsfelder(1).Text)
                   For Q As Integer = 1 To 28
                       Assert.Equal(Plan.Speise(Q).Text, Neu.Speise(Q).Text)
                   Next Q
               End Sub)
    End Sub

    <Fact>
    Public Sub SeitenansichtUndDruckenGebenEineQuerseite()
        Ablauf(Sub()
                   Dim Plan = NeuerPlan()
                   ' Drei Zeilen in der Spalte: der Umbruch zählt ab dem vorigen Umbruch.
                   Plan.Speise(2).Text = "Spaghetti Bolognese mit frischem Salat und Parmesan"
                   ' Ein Wort breiter als die Spalte, und mehr als vier Zeilen.
                   Plan.Speise(3).Text = "Rindfleischsuppentopf"
                   ' A third long text fills the next column; together with the two above, the
                   ' preview must still fit on one page.
                   Plan.Speise(4).Text = "Kartoffelsuppe mit Würstchen und Brot, danach Apfelkuchen mit Sahne und ein Glas Milch zum Nachtisch"
                   Dim Seiten As Integer
                   ' The answer waits for the preview dialog and reads Mono's private page_infos
                   ' field; it stays Nothing until the first paint, so the answer returns False
                   ' and is tried again on later ticks.
                   Antwort(Function()
                               Dim Vorschau = Application.OpenForms.OfType(Of PrintPreviewDialog).FirstOrDefault()
                               If Vorschau Is Nothing OrElse Not Vorschau.Visible Then Return False
                               ' Die Vorschau rendert beim ersten Zeichnen.
                               Dim Bilder As Printing.PreviewPageInfo() = Feld(GetType(PrintPreviewControl), "page_infos", Vorschau.PrintPreviewControl)
                               If Bilder Is Nothing Then Return False
                               Seiten = Bilder.Length
                               Vorschau.Close()
                               Return True
                           End Function)
                   ' ShowDialog only returns after the answer has closed the preview, so Seiten is
                   ' already set for the assertion.
                   H.SeitenansichtToolStripMenuItem.PerformClick()
                   Assert.Equal(1, Seiten)
                   ' After the preview, the document must no longer have a preview controller
                   ' attached.
                   Assert.False(TypeOf H.PrintDocument1.PrintController Is Printing.PreviewPrintController)
                   Assert.True(H.PrintDocument1.DefaultPageSettings.Landscape)
                   ' Switching back to portrait lets the print step show that Drucken sets
                   ' landscape again.
                   H.PrintDocument1.DefaultPageSettings.Landscape = False

                   Dim Vorschauen As New Printing.PreviewPrintController
                   H.PrintDocument1.PrintController = Vorschauen
                   Antwort(Function()
                               ' The print dialog's window comes from CommonDialog's private form
                               ' field, and it is confirmed through PrintDialog's private
                               ' accept_button.
                               Dim Dialog As Form = Feld(GetType(CommonDialog), "form", H.PrintDialog1)
                               If Dialog Is Nothing OrElse Not Dialog.Visible Then Return False
                               CType(Feld(GetType(PrintDialog), "accept_button", H.PrintDialog1), Button).PerformClick()
                               Return True
                           End Function)
                   H.DruckenToolStripMenuItem.PerformClick()
                   ' Because a preview controller is installed, the printed page is captured in
                   ' memory and counted instead of being sent to a printer.
                   Dim Gedruckt = Vorschauen.GetPreviewPageInfo()
                   Assert.Single(Gedruckt)
                   ' Monos Vorschaubild ist immer hochkant; Querformat zeigt die Seiteneinstellung.
                   Assert.True(H.PrintDocument1.DefaultPageSettings.Landscape)
               End Sub)
    End Sub

    <Fact>
    Public Sub ZwischenablageWirktAufDasZuletztGeklickteFeld()
        Ablauf(Sub()
                   Dim Plan = NeuerPlan()
                   ' Vor jedem Klick gilt Feld 1.
                   Plan.Speise(1).Text = "Toast"
                   ' Before any field has been clicked, Copy takes the text of field 1.
                   H.KopierenToolStripMenuItem.PerformClick()
                   Assert.Equal("Toast", Clipboard.GetText())
                   Plan.Speise(7).Text = "Gulasch"
                   Plan.Speise(7).Focus()
                   H.AlleauswählenToolStripMenuItem.PerformClick()
                   ' Select All on the seven-letter "Gulasch" must select all seven characters.
                   Assert.Equal(7, Plan.Speise(7).SelectionLength)
                   H.AusschneidenToolStripMenuItem.PerformClick()
                   Assert.Equal("", Plan.Speise(7).Text)
                   ' Ein leeres Feld lässt die Zwischenablage, wie sie ist.
                   H.KopierenToolStripMenuItem.PerformClick()
                   ' Cut on the now empty field must also leave the clipboard holding "Gulasch".
                   H.AusschneidenToolStripMenuItem.PerformClick()
                   Plan.Speise(20).Focus()
                   ' Pasting into field 20 brings back the text that was cut from field 7.
                   H.EinfügenToolStripMenuItem.PerformClick()
                   Assert.Equal("Gulasch", Plan.Speise(20).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub RückgängigUndWiederholenNehmenDieLetzteÄnderungDesFeldesZurück()
        Ablauf(Sub()
                   Dim Plan = NeuerPlan()
                   ' Field 3 is changed without focus, so Undo below must not touch it.
                   Plan.Speise(3).Text = "Eis"
                   Plan.Speise(5).Focus()
                   Plan.Speise(5).Text = "Brei"
                   Plan.Speise(5).Text = "Haferbrei"
                   ' Undo reverts only the last change of the focused field 5, from "Haferbrei"
                   ' back to "Brei", and Redo repeats it.
                   H.RückgängigToolStripMenuItem.PerformClick()
                   Assert.Equal("Brei", Plan.Speise(5).Text)
                   Assert.Equal("Eis", Plan.Speise(3).Text)
                   H.WiederholenToolStripMenuItem.PerformClick()
                   Assert.Equal("Haferbrei", Plan.Speise(5).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AktivierenMeldetDenPlanDemHauptfenster()
        Ablauf(Sub()
                   Dim Plan = NeuerPlan()
                   ' A window of kind 3 becomes active, so the plan has to report itself again
                   ' when it is activated.
                   NeuesFenster(Formulare.FormatDialog.RadioButton3)
                   Assert.Equal(3, H.FensterArt)
                   Plan.Activate()
                   ' Warten returns whether the condition became true within its ten seconds, so a
                   ' plan that never reports itself fails here.
                   Assert.True(Warten(Function() H.FensterArt = 2))
                   Assert.True(H.RückgängigToolStripMenuItem.Enabled)
                   Plan.Speise(1).Text = "Tee"
                   ' After reactivation, Copy acts on field 1 of this plan.
                   H.KopierenToolStripMenuItem.PerformClick()
                   Assert.Equal("Tee", Clipboard.GetText())
               End Sub)
    End Sub
End Class
