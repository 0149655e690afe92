''' <summary>
''' Builds a shopping list in TreeView1 from a meal-plan file and the recipe files listed in
''' ListBox1, and lets the user add or delete items by hand. Button3 and Button1 follow the same
''' path: parse a count, convert a known measure into grams using a weight from speiseplaner.ini,
''' map the ingredient text to a canonical name and category through the Begriff entries there, and
''' then either add the count to a matching item under that category or append a new item, falling
''' back to a "Sonstiges" category. The shared IniDatei object Ini is repointed through Pfad before
''' each group of reads, so every read depends on the Pfad set just before it. Items pile up on the
''' tree, which is never cleared here.
''' </summary>
Public Class Einkauf
    ''' <summary>
    ''' One reader is reused for the plan, recipe and data files; each read goes to whichever file
    ''' was last assigned to Pfad.
    ''' </summary>
    Private Ini As IniDatei = New IniDatei
    ''' <summary>
    ''' Set to 1 when ComboBox2 is clicked and to 2 when TextBox2 is clicked, so it records which
    ''' manual input field was clicked last.
    ''' </summary>
    Public EingabeFeld As Integer
    '************************************ Einkaufsliste erstellen
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Speiseplan As String
        Dim RezeptName As String
        Dim Titel As String
        Dim Feld As String
        Dim Gefunden As Boolean
        Dim Rezept As String
        ' Menge carries the quantity for one ingredient: it is parsed from the recipe, scaled to
        ' grams for a known measure, and, when merging, increased by the count already on the
        ' tree.
        Dim Menge As Single
        Dim Zutat As String
        Dim ZutatenZahl As Integer
        Dim ZutatAnzahl As Single
        Dim ZutatEinheit As String
        Dim ZutatName As String
        Dim ZutatMässe As Integer
        Dim Maß As String
        Dim GefaktorteMenge As Integer
        Dim ZutatMaxZutaten As Integer
        Dim ZutatBegriffe As Integer
        Dim Begriff As String
        Dim NeuerEinkaufsposten As String
        Dim ZutatKategorie As String
        Dim Knoten As Boolean
        Dim KnotenNummer As Integer
        Dim i As Integer
        Dim LeerzeichenPos As Integer
        Dim KnotenPos As Integer
        Dim KommaPos As Integer
        Dim GefundenZutat As Boolean
        ' Only .spl files are offered, starting in the speisepläne folder under the program
        ' directory; cancelling the dialog leaves the tree unchanged.
        OpenFileDialog1.Filter = "Speisepläne|*.spl"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath & "\speisepläne"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Speiseplan = OpenFileDialog1.FileName
            Cursor = Cursors.WaitCursor
            ' A plan holds the fixed slots Feld1 to Feld28 in section Speiseplan, and empty slots
            ' are skipped. Each slot is compared by title against every recipe file without
            ' stopping at the first hit, so two recipes with the same Titel both contribute.
            For i = 1 To 28
                ' This is reassigned on every pass because the inner loops switch Ini to recipe
                ' files and to speiseplaner.ini.
                Ini.Pfad = Speiseplan
                Feld = "Feld" & CStr(i)
                RezeptName = Ini.WertLesen("Speiseplan", Feld, "", 1024)
                If RezeptName <> "" Then
                    ' ListBox1 holds full file paths filled in Einkauf_Load, and these are used
                    ' directly as Ini paths.
                    For Z = 1 To ListBox1.Items.Count
                        Rezept = CStr(ListBox1.Items(Z - 1))
                        Ini.Pfad = Rezept
                        Titel = Ini.WertLesen("Rezept", "Titel", "", 1024)
                        If Titel = RezeptName Then
                            ' The Zutaten count bounds the numbered keys ZutatAnzahl1,
                            ' ZutatEinheit1, Zutat1 and so on. A missing or non-numeric value
                            ' gives 0, and the recipe then adds nothing.
                            ZutatenZahl = CInt(Val(Ini.WertLesen("Rezept", "Zutaten", "", 1024)))
                            For J = 1 To ZutatenZahl
                                ' This is needed for each ingredient because the measure and
                                ' ingredient lookups below leave Ini pointing at speiseplaner.ini.
                                Ini.Pfad = Rezept
                                Dim Anz As String = Ini.WertLesen("Rezept", "ZutatAnzahl" & CStr(J), "", 1024)
                                ZutatEinheit = Ini.WertLesen("Rezept", "ZutatEinheit" & CStr(J), "", 1024)
                                Zutat = Ini.WertLesen("Rezept", "Zutat" & CStr(J), "", 1024)
                                ' Val only accepts a dot as the decimal separator, so "1,5" would
                                ' read as 1. Replacing the first comma gives "1.5" and a value of
                                ' 1.5. Only one comma is replaced.
                                KommaPos = InStr(Anz, ",")
                                If KommaPos <> 0 Then
                                    Mid(Anz, KommaPos, 1) = "."
                                End If
                                Menge = CSng(Val(Anz))
                                ' Measures are stored as sections Maß1 to MaßMax, each with the
                                ' keys Maß and Gewicht. On a match the quantity is multiplied by
                                ' the whole-number Gewicht and the unit becomes "g": 2 of a
                                ' measure with Gewicht 15 becomes 30 g. An unknown unit keeps its
                                ' text and its quantity.
                                If ZutatEinheit <> "" Then
                                    Ini.Pfad = My.Application.Info.DirectoryPath & "\data\speiseplaner.ini"
                                    ZutatMässe = CInt(Val(Ini.WertLesen("Maße", "Max", "", 1024)))
                                    For K = 1 To ZutatMässe
                                        Maß = Ini.WertLesen("Maß" & CStr(K), "Maß", "", 1024)
                                        If Maß = ZutatEinheit Then
                                            GefaktorteMenge = CInt(Val(Ini.WertLesen("Maß" & CStr(K), "Gewicht", "", 1024)))
                                            ZutatEinheit = "g"
                                            Menge = Menge * GefaktorteMenge
                                            Exit For
                                        End If
                                    Next
                                End If
                                If Zutat <> "" Then
                                    NeuerEinkaufsposten = ""
                                    Ini.Pfad = My.Application.Info.DirectoryPath & "\data\speiseplaner.ini"
                                    ' Each canonical ingredient Zutat1 to ZutatMax in section
                                    ' Zutaten is itself a section with Begriff1 to BegriffMax and
                                    ' a Kategorie. The first Begriff equal to the recipe text
                                    ' replaces that text with the canonical name, so different
                                    ' spellings end up on one line.
                                    ZutatMaxZutaten = CInt(Val(Ini.WertLesen("Zutaten", "Max", "", 1024)))
                                    GefundenZutat = False
                                    For M = 1 To ZutatMaxZutaten
                                        ZutatName = Ini.WertLesen("Zutaten", "Zutat" & CStr(M), "", 1024)
                                        ZutatBegriffe = CInt(Val(Ini.WertLesen(ZutatName, "Max", "", 1024)))
                                        For N = 1 To ZutatBegriffe
                                            Begriff = Ini.WertLesen(ZutatName, "Begriff" & CStr(N), "", 1024)
                                            If Begriff = Zutat Then
                                                Zutat = ZutatName
                                                ZutatKategorie = Ini.WertLesen(ZutatName, "Kategorie", "", 1024)
                                                Gefunden = False
                                                GefundenZutat = True
                                                ' There is no Exit here, so if several category
                                                ' nodes share the text, the last one wins. A missing
                                                ' category is appended at the end of the tree.
                                                For O = 1 To TreeView1.Nodes.Count
                                                    If TreeView1.Nodes(O - 1).Text = ZutatKategorie Then
                                                        Gefunden = True
                                                        KnotenNummer = O - 1
                                                    End If
                                                Next O
                                                If Gefunden = False Then
                                                    TreeView1.Nodes.Add(ZutatKategorie)
                                                    KnotenNummer = TreeView1.Nodes.Count - 1
                                                End If
                                                Knoten = False
                                                ' This searches the category's items for one whose
                                                ' text ends with the ingredient name. For "200 g
                                                ' Mehl" and Mehl, InStr gives 7, and 7 + 4 - 1 = 10
                                                ' equals the length. Only the name is compared, not
                                                ' the unit. InStr returns the first occurrence, so
                                                ' the end test fails if the name also appears
                                                ' earlier in the text.
                                                For P = 1 To TreeView1.Nodes.Count
                                                    If TreeView1.Nodes(P - 1).Text = ZutatKategorie Then
                                                        For Q = 1 To TreeView1.Nodes(P - 1).Nodes.Count
                                                            KnotenPos = InStr(TreeView1.Nodes(P - 1).Nodes(Q - 1).Text, Zutat)
                                                            If KnotenPos <> 0 Then
                                                                If KnotenPos + Len(Zutat) - 1 = Len(TreeView1.Nodes(P - 1).Nodes(Q - 1).Text) Then
                                                                    Knoten = True
                                                                    ' The count is the text before the first space. If
                                                                    ' ZahlWert rejects it, as for an item stored without
                                                                    ' a count such as "g Mehl", the node still counts as
                                                                    ' found and stays unchanged.
                                                                    LeerzeichenPos = InStr(TreeView1.Nodes(P - 1).Nodes(Q - 1).Text, " ")
                                                                    If LeerzeichenPos <> 0 Then
                                                                        Anz = Mid(TreeView1.Nodes(P - 1).Nodes(Q - 1).Text, 1, LeerzeichenPos - 1)
                                                                        If ZahlWert(Anz) = True Then
                                                                            ' CStr writes totals with the current culture's
                                                                            ' decimal separator, which can be a comma, so the
                                                                            ' comma is turned back into a dot before Val reads
                                                                            ' it.
                                                                            KommaPos = InStr(Anz, ",")
                                                                            If KommaPos <> 0 Then
                                                                                Mid(Anz, KommaPos, 1) = "."
                                                                            End If
                                                                            ZutatAnzahl = CSng(Val(Anz))
                                                                            Menge = Menge + ZutatAnzahl
                                                                            ' ZeichenLöschen is given the span before the space,
                                                                            ' and the summed Menge is then placed in front of
                                                                            ' what remains. With 200 already listed and 150 new,
                                                                            ' the node becomes "350 g Mehl".
                                                                            TreeView1.Nodes(P - 1).Nodes(Q - 1).Text = ZeichenLöschen(TreeView1.Nodes(P - 1).Nodes(Q - 1).Text, 1, LeerzeichenPos - 1)
                                                                            TreeView1.Nodes(P - 1).Nodes(Q - 1).Text = CStr(Menge) & TreeView1.Nodes(P - 1).Nodes(Q - 1).Text
                                                                        End If
                                                                    End If
                                                                    Exit For
                                                                End If
                                                            End If
                                                        Next Q
                                                    End If
                                                    If Knoten = True Then
                                                        Exit For
                                                    End If
                                                Next P
                                                ' A quantity of 0, from a missing or non-numeric
                                                ' count, is written without a number, giving for
                                                ' example "g Salz".
                                                If Knoten = False Then
                                                    If Menge = 0 Then
                                                        NeuerEinkaufsposten = ZutatEinheit & " " & Zutat
                                                    Else
                                                        NeuerEinkaufsposten = CStr(Menge) & " " & ZutatEinheit & " " & Zutat
                                                    End If
                                                    TreeView1.Nodes(KnotenNummer).Nodes.Add(NeuerEinkaufsposten)
                                                End If
                                            End If
                                            ' Both the term loop and the ingredient loop stop once
                                            ' a term has matched, so later definitions cannot map
                                            ' the same text again.
                                            If GefundenZutat = True Then
                                                Exit For
                                            End If
                                        Next N
                                        If GefundenZutat = True Then
                                            Exit For
                                        End If
                                    Next M
                                    ' An ingredient with no matching Begriff goes unchanged under
                                    ' "Sonstiges", which is created on first use. Nothing is
                                    ' merged on this path, so a repeated unknown ingredient gets a
                                    ' separate node each time.
                                    If GefundenZutat = False Then
                                        Gefunden = False
                                        For R = 1 To TreeView1.Nodes.Count
                                            If TreeView1.Nodes(R - 1).Text = "Sonstiges" Then
                                                Gefunden = True
                                                KnotenNummer = R - 1
                                            End If
                                        Next R
                                        If Gefunden = False Then
                                            TreeView1.Nodes.Add("Sonstiges")
                                            KnotenNummer = TreeView1.Nodes.Count - 1
                                        End If
                                        If Menge = 0 Then
                                            NeuerEinkaufsposten = ZutatEinheit & " " & Zutat
                                        Else
                                            NeuerEinkaufsposten = CStr(Menge) & " " & ZutatEinheit & " " & Zutat
                                        End If
                                        TreeView1.Nodes(KnotenNummer).Nodes.Add(NeuerEinkaufsposten)
                                    End If

                                End If
                            Next
                        End If
                    Next
                End If
            Next
            Cursor = Cursors.Default
        End If
    End Sub
    '*************************************** Einkaufsliste erstellen Ende
    Private Sub Einkauf_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This lists every file in the rezepte folder by full path, and each of them is later read
        ' as a recipe when a plan is loaded.
        ListBox1.Items.Clear()
        ListBox1.Items.AddRange(System.IO.Directory.GetFiles(My.Application.Info.DirectoryPath & "\rezepte"))
        ' Button4 is disabled, and its text is replaced by a notice.
        Button4.Enabled = False
        Button4.Text = "Dieser Service steht momentan nicht zur Verfügung."
    End Sub
    '************************************ Geänderte Liste übernehmen (Einfügen)
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Anz As String
        Dim Maß As String
        Dim Zutat As String
        Dim Eintrag As String
        Dim ZutatMaxMaß As Integer
        Dim KommaPos As Integer
        Dim Menge As Single
        Dim GefaktorteMenge As Integer
        Dim ZutatMaß2 As String
        Dim ZutatMaxZutaten As Integer
        Dim ZutatName As String
        Dim ZutatKategorie As String
        Dim Gefunden As Boolean
        Dim KnotenNummer As Integer
        Dim KnotenPos As Integer
        Dim LeerzeichenPos As Integer
        Dim Begriff As String
        Dim ZutatBegriffe As Integer
        Dim ZutatAnzahl As Single
        Dim Gefunden2 As Boolean
        Dim Gefunden3 As Boolean
        ' These are the same steps as Button3, applied to one item typed in by hand:
        ' NumericUpDown1 gives the count, ComboBox2 the measure and TextBox2 the ingredient text.
        ' CStr of the Decimal value can contain a comma, which is why the comma is replaced below.
        Anz = CStr(NumericUpDown1.Value)
        Maß = ComboBox2.Text
        Zutat = TextBox2.Text
        KommaPos = InStr(Anz, ",")
        If KommaPos <> 0 Then
            Mid(Anz, KommaPos, 1) = "."
        End If
        Menge = CSng(Val(Anz))
        ' A known measure is converted to grams exactly as in Button3; for example, 3 with Gewicht
        ' 100 gives 300 g.
        If Maß <> "" Then
            Ini.Pfad = My.Application.Info.DirectoryPath & "\data\speiseplaner.ini"
            ZutatMaxMaß = CInt(Val(Ini.WertLesen("Maße", "Max", "", 1024)))
            For Y = 1 To ZutatMaxMaß
                ZutatMaß2 = Ini.WertLesen("Maß" & CStr(Y), "Maß", "", 1024)
                If ZutatMaß2 = Maß Then
                    GefaktorteMenge = CInt(Val(Ini.WertLesen("Maß" & CStr(Y), "Gewicht", "", 1024)))
                    Maß = "g"
                    Menge = Menge * GefaktorteMenge
                    Exit For
                End If
            Next
        End If
        ' Nothing is added when the ingredient box is empty, but the inputs are still reset at the
        ' end.
        If Zutat <> "" Then
            Eintrag = ""
            Ini.Pfad = My.Application.Info.DirectoryPath & "\data\speiseplaner.ini"
            ZutatMaxZutaten = CInt(Val(Ini.WertLesen("Zutaten", "Max", "", 1024)))
            Gefunden = False
            For X = 1 To ZutatMaxZutaten
                ZutatName = Ini.WertLesen("Zutaten", "Zutat" & CStr(X), "", 1024)
                ZutatBegriffe = CInt(Val(Ini.WertLesen(ZutatName, "Max", "", 1024)))
                For B = 1 To ZutatBegriffe
                    Begriff = Ini.WertLesen(ZutatName, "Begriff" & CStr(B), "", 1024)
                    If Begriff = Zutat Then
                        Zutat = ZutatName
                        ZutatKategorie = Ini.WertLesen(ZutatName, "Kategorie", "", 1024)
                        Gefunden2 = False
                        Gefunden = True
                        ' The last matching category node wins, and a new category is appended
                        ' when none exists.
                        For Z = 1 To TreeView1.Nodes.Count
                            If TreeView1.Nodes(Z - 1).Text = ZutatKategorie Then
                                Gefunden2 = True
                                KnotenNummer = Z - 1
                            End If
                        Next Z
                        If Gefunden2 = False Then
                            TreeView1.Nodes.Add(ZutatKategorie)
                            KnotenNummer = TreeView1.Nodes.Count - 1
                        End If
                        Gefunden3 = False
                        ' The new amount is added to an item whose text already ends with the
                        ' canonical name; the unit is not compared.
                        For Y = 1 To TreeView1.Nodes.Count
                            If TreeView1.Nodes(Y - 1).Text = ZutatKategorie Then
                                For K = 1 To TreeView1.Nodes(Y - 1).Nodes.Count
                                    KnotenPos = InStr(TreeView1.Nodes(Y - 1).Nodes(K - 1).Text, Zutat)
                                    If KnotenPos <> 0 Then
                                        If KnotenPos + Len(Zutat) - 1 = Len(TreeView1.Nodes(Y - 1).Nodes(K - 1).Text) Then
                                            Gefunden3 = True
                                            LeerzeichenPos = InStr(TreeView1.Nodes(Y - 1).Nodes(K - 1).Text, " ")
                                            If LeerzeichenPos <> 0 Then
                                                Anz = Mid(TreeView1.Nodes(Y - 1).Nodes(K - 1).Text, 1, LeerzeichenPos - 1)
                                                If ZahlWert(Anz) = True Then
                                                    KommaPos = InStr(Anz, ",")
                                                    If KommaPos <> 0 Then
                                                        Mid(Anz, KommaPos, 1) = "."
                                                    End If
                                                    ZutatAnzahl = CSng(Val(Anz))
                                                    Menge = Menge + ZutatAnzahl
                                                    TreeView1.Nodes(Y - 1).Nodes(K - 1).Text = ZeichenLöschen(TreeView1.Nodes(Y - 1).Nodes(K - 1).Text, 1, LeerzeichenPos - 1)
                                                    TreeView1.Nodes(Y - 1).Nodes(K - 1).Text = CStr(Menge) & TreeView1.Nodes(Y - 1).Nodes(K - 1).Text
                                                End If
                                            End If
                                            Exit For
                                        End If
                                    End If
                                Next K
                            End If
                            If Gefunden3 = True Then
                                Exit For
                            End If

                        Next Y
                        If Gefunden3 = False Then
                            If Menge = 0 Then
                                Eintrag = Maß & " " & Zutat
                            Else
                                Eintrag = CStr(Menge) & " " & Maß & " " & Zutat
                            End If
                            TreeView1.Nodes(KnotenNummer).Nodes.Add(Eintrag)
                        End If
                    End If
                    If Gefunden = True Then
                        Exit For
                    End If
                Next B
                If Gefunden = True Then
                    Exit For
                End If
            Next X
            ' Gefunden2 is still False here because it is only set after a Begriff match, so the
            ' search for Sonstiges starts clean.
            If Gefunden = False Then
                For J = 1 To TreeView1.Nodes.Count
                    If TreeView1.Nodes(J - 1).Text = "Sonstiges" Then
                        Gefunden2 = True
                        KnotenNummer = J - 1
                    End If
                Next J
                If Gefunden2 = False Then
                    TreeView1.Nodes.Add("Sonstiges")
                    KnotenNummer = TreeView1.Nodes.Count - 1
                End If
                If Menge = 0 Then
                    Eintrag = Maß & " " & Zutat
                Else
                    Eintrag = CStr(Menge) & " " & Maß & " " & Zutat
                End If
                TreeView1.Nodes(KnotenNummer).Nodes.Add(Eintrag)
            End If
        End If
        ' The three inputs are cleared after every click, whether or not an item was added.
        NumericUpDown1.Value = 0
        ComboBox2.Text = ""
        TextBox2.Text = ""
    End Sub
    '************************************** Geänderte Liste übernehmen Ende
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The selected node is removed together with its children, so deleting a category drops
        ' all of its items.
        If TreeView1.SelectedNode IsNot Nothing Then
            TreeView1.SelectedNode.Remove()
        End If
    End Sub

    Private Sub Einkauf_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Tells the main window which kind of child is active and turns off its undo and redo menu
        ' items while this form has focus.
        Hauptfenster.FensterArt = 3
        Hauptfenster.RückgängigToolStripMenuItem.Enabled = False
        Hauptfenster.WiederholenToolStripMenuItem.Enabled = False
    End Sub

    Private Sub Einkauf_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Once the last window is closed, the main window has nothing to save, print or copy.
        If Hauptfenster.ActiveMdiChild Is Nothing Then Hauptfenster.FensterArt = 0
    End Sub

    Private Sub ComboBox2_Click(sender As Object, e As EventArgs) Handles ComboBox2.Click
        ' The value 1 marks the measure box as the input clicked last.
        EingabeFeld = 1
    End Sub

    ''' <summary>
    ''' The value 2 marks the ingredient text box as the input clicked last.
    ''' </summary>
    Private Sub TextBox2_Click(sender As Object, e As EventArgs) Handles TextBox2.Click
        EingabeFeld = 2
    End Sub
End Class
