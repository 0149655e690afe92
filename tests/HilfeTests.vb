''' <summary>Die Hilfe (Hilfe, SuchDialog, VerlaufDialog) mit dem mitgelieferten data\Hilfe.ini.</summary>
Public Class HilfeTests
    Private Function Seite(ByVal Thema As String, ByVal Nummer As Integer) As String
        ' Reads the shipped Hilfe.ini under Programmordner(), using the same keys as SuchDialog.
        ' Seite("Einkaufsliste", 2) reads Seite2 in [Einkaufsliste]; the text is cut to 1023
        ' characters, and a missing key gives "".
        Dim Ini As New IniDatei With {.Pfad = Programmordner() & "\data\Hilfe.ini"}
        Return Ini.WertLesen(Thema, "Seite" & Nummer, "", 1024)
    End Function

    Private Function Liste(ByVal Box As ListBox) As String()
        ' Cast(Of String) throws if any item is not a String.
        Return Box.Items.Cast(Of String).ToArray()
    End Function

    <Fact>
    Public Sub InhaltZeigtDasStartthema()
        Ablauf(Sub()
                   Formulare.Hauptfenster.Show()
                   ' The Inhalt menu item makes Hilfe visible on page 1 of the Hilfe topic.
                   Formulare.Hauptfenster.InhaltToolStripMenuItem.PerformClick()
                   Dim H = Formulare.Hilfe
                   Assert.True(H.Visible)
                   Assert.Equal(Seite("Hilfe", 1), H.TextBox1.Text)
                   Assert.Contains("Einkaufsliste", Liste(H.ListBox1))
               End Sub)
    End Sub

    <Fact>
    Public Sub ThemaAusDerListe()
        Ablauf(Sub()
                   Formulare.Hilfe.Show()
                   ' Setting SelectedItem is enough to show the topic; no click is needed.
                   Formulare.Hilfe.ListBox1.SelectedItem = "Einkaufsliste"
                   Assert.Equal(Seite("Einkaufsliste", 1), Formulare.Hilfe.TextBox1.Text)
                   ' After Einkaufsliste is chosen, ListBox1 holds exactly these three topics, in
                   ' this order.
                   Assert.Equal({"Index", "Speiseplan", "Rezept"}, Liste(Formulare.Hilfe.ListBox1))
               End Sub)
    End Sub

    <Fact>
    Public Sub BlätternBisZurLetztenSeiteUndZurück()
        Ablauf(Sub()
                   Dim H = Formulare.Hilfe
                   H.Show()
                   H.ListBox1.SelectedItem = "Einkaufsliste"
                   ' Button5 goes back a page and Button6 forward; on page 1, Button5 is disabled.
                   Assert.False(H.Button5.Enabled)
                   H.Button6.PerformClick()
                   Assert.Equal(Seite("Einkaufsliste", 2), H.TextBox1.Text)
                   H.Button6.PerformClick()
                   Assert.Equal(Seite("Einkaufsliste", 3), H.TextBox1.Text)
                   ' Einkaufsliste has three pages, so Button6 is disabled on page 3.
                   Assert.False(H.Button6.Enabled)
                   H.Button5.PerformClick()
                   H.Button5.PerformClick()
                   Assert.Equal(Seite("Einkaufsliste", 1), H.TextBox1.Text)
                   ' Two steps back reach page 1 again, where only Button6 is enabled.
                   Assert.False(H.Button5.Enabled)
                   Assert.True(H.Button6.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub IndexListetAlleThemen()
        Ablauf(Sub()
                   Formulare.Hauptfenster.Show()
                   Formulare.Hauptfenster.IndexToolStripMenuItem.PerformClick()
                   Dim H = Formulare.Hilfe
                   ' The Index lists all seven topics in this order.
                   Assert.Equal({"Hilfe", "Rezept", "Speiseplan", "Einkaufsliste", "Drucken", "Bearbeiten", "Registrierung"}, Liste(H.ListBox1))
                   Assert.Equal(Seite("Index", 1), H.TextBox1.Text)
                   ' Ein Thema mit nur einer Seite sperrt beide Knöpfe.
                   Assert.False(H.Button5.Enabled)
                   Assert.False(H.Button6.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub SuchenFindetDasThemaMitDemWortAufSeiteZwei()
        Dim Gefunden As String() = Nothing
        Ablauf(Sub()
                   ' The handler returns False until the search dialog is visible, and it is
                   ' registered before the menu click that shows the dialog.
                   Antwort(Function()
                               Dim S = Formulare.SuchDialog
                               If Not S.Visible Then Return False
                               ' Lower case still matches, because SuchDialog compares with
                               ' CompareMethod.Text and so ignores case.
                               S.TextBox1.Text = "sonstiges"
                               S.Suchen_Button.PerformClick()
                               ' The result is kept outside the lambda and checked after Ablauf
                               ' returns.
                               Gefunden = Liste(S.ListBox2)
                               S.ListBox2.SelectedIndex = 0
                               ' OK only works after SelectedIndex is set, because SuchDialog
                               ' enables OK only when an item is selected.
                               S.OK_Button.PerformClick()
                               Return True
                           End Function)
                   Formulare.Hauptfenster.Show()
                   Formulare.Hauptfenster.SuchenToolStripMenuItem.PerformClick()
                   ' A hit on page two still opens the topic at page 1, since the search joins all
                   ' pages of a topic into one text.
                   Assert.Equal(Seite("Einkaufsliste", 1), Formulare.Hilfe.TextBox1.Text)
               End Sub)
        Assert.Equal({"Einkaufsliste"}, Gefunden)
    End Sub

    <Fact>
    Public Sub SucheBeginntLeerFindetOhneWortNichtsUndAbbrechenLässtDasThema()
        ' These results are collected in the second answer and checked after Ablauf returns.
        Dim Vorher As String = Nothing, Gefunden As Integer = -1, OkGesperrt As Boolean
        Ablauf(Sub()
                   Dim H = Formulare.Hilfe
                   Dim S = Formulare.SuchDialog
                   H.Show()
                   H.ListBox1.SelectedItem = "Rezept"
                   ' Two answers are queued, one for each of the two Button2 clicks below: the
                   ' first searches for "Gramm" and cancels.
                   Antwort(Function()
                               If Not S.Visible Then Return False
                               S.TextBox1.Text = "Gramm"
                               S.Suchen_Button.PerformClick()
                               S.Cancel_Button.PerformClick()
                               Return True
                           End Function)
                   Antwort(Function()
                               If Not S.Visible Then Return False
                               ' When the dialog is shown again, VisibleChanged has emptied the
                               ' text and the list, so "" joined with the count 0 gives "0".
                               Vorher = S.TextBox1.Text & S.ListBox2.Items.Count
                               OkGesperrt = Not S.OK_Button.Enabled
                               ' With an empty search word, Suchen_Button clears the list and
                               ' stops, so nothing is found.
                               S.Suchen_Button.PerformClick()
                               Gefunden = S.ListBox2.Items.Count
                               S.Cancel_Button.PerformClick()
                               Return True
                           End Function)
                   H.Button2.PerformClick()
                   H.Button2.PerformClick()
                   ' Cancelling both searches leaves Hilfe on page 1 of Rezept.
                   Assert.Equal(Seite("Rezept", 1), H.TextBox1.Text)
               End Sub)
        Assert.Equal("0", Vorher)
        Assert.True(OkGesperrt)
        Assert.Equal(0, Gefunden)
    End Sub

    <Fact>
    Public Sub ZurückGehtDieThemenRückwärtsUndBleibtBeimErsten()
        Ablauf(Sub()
                   Dim H = Formulare.Hilfe
                   H.Show()
                   H.ListBox1.SelectedItem = "Rezept"
                   H.ListBox1.SelectedItem = "Speiseplan"
                   ' The history runs Hilfe, Rezept, Speiseplan, so Button3 goes back from
                   ' Speiseplan to Rezept.
                   H.Button3.PerformClick()
                   Assert.Equal(Seite("Rezept", 1), H.TextBox1.Text)
                   ' Two more steps back stop at Hilfe, the first topic, instead of going past it.
                   H.Button3.PerformClick()
                   H.Button3.PerformClick()
                   Assert.Equal(Seite("Hilfe", 1), H.TextBox1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub HundertThemenOhneZurück()
        Ablauf(Sub()
                   Dim H = Formulare.Hilfe
                   H.Show()
                   ' A hundred Button1 clicks come before Rezept; after that, one step back has to
                   ' reach the Index.
                   For I = 1 To 100
                       H.Button1.PerformClick()
                   Next
                   H.ListBox1.SelectedItem = "Rezept"
                   H.Button3.PerformClick()
                   Assert.Equal(Seite("Index", 1), H.TextBox1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub VerlaufListetDieBesuchtenThemenUndÖffnetDasGewählte()
        Dim Besucht As String() = Nothing
        Ablauf(Sub()
                   Dim H = Formulare.Hilfe
                   H.Show()
                   H.ListBox1.SelectedItem = "Rezept"
                   H.ListBox1.SelectedItem = "Speiseplan"
                   Antwort(Function()
                               Dim V = Formulare.VerlaufDialog
                               If Not V.Visible Then Return False
                               ' The visit list shows Hilfe, Rezept, Speiseplan in the order they
                               ' were visited.
                               Besucht = Liste(V.ListBox1)
                               ' An item has to be selected first, because VerlaufDialog enables
                               ' OK only when something is selected.
                               V.ListBox1.SelectedItem = "Rezept"
                               V.OK_Button.PerformClick()
                               Return True
                           End Function)
                   H.Button4.PerformClick()
                   ' Choosing Rezept in the history opens that topic at page 1.
                   Assert.Equal(Seite("Rezept", 1), H.TextBox1.Text)
               End Sub)
        Assert.Equal({"Hilfe", "Rezept", "Speiseplan"}, Besucht)
    End Sub
End Class
