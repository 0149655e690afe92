Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lässt Tests wie ein Benutzer durch das Programm laufen: jeder Ablauf auf einem eigenen
''' STA-Thread mit eigenen Standardinstanzen der Formulare; modale Dialoge beantwortet eine
''' Warteschlange von Antworten, die ein Timer während ShowDialog abarbeitet.
''' </summary>
Friend Module Hilfsmittel
    Private Antworten As New Queue(Of Func(Of Boolean))

    ''' <summary>Der Programmordner, in dem das Programm data\, rezepte\ usw. sucht.</summary>
    Public Function Programmordner() As String
        Return My.Application.Info.DirectoryPath
    End Function

    Friend ReadOnly Property Formulare As Speiseplaner.My.MyProject.MyForms
        Get
            Return Speiseplaner.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Führt Ablauf auf einem neuen STA-Thread aus, schließt danach alle Fenster und gibt eine
    ''' Ausnahme des Ablaufs an den Test weiter.
    ''' </summary>
    Public Sub Ablauf(ByVal Schritte As Action)
        Dim Fehler As Exception = Nothing
        ' Die Ordner, die der Build neben dem Programm anlegt, fehlen neben den Tests.
        For Each Ordner In {"rezepte", "speisepläne", "fotos"}
            IO.Directory.CreateDirectory(IO.Path.Combine(Programmordner(), Ordner))
        Next
        Dim T As New Thread(Sub()
                                UhrStellen()
                                Try
                                    Schritte()
                                Catch ex As Exception
                                    Fehler = ex
                                Finally
                                    Uhr.Stop()
                                    Antworten.Clear()
                                    For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        F.Dispose()
                                    Next
                                End Try
                            End Sub)
        T.SetApartmentState(ApartmentState.STA)
        T.Start()
        If Not T.Join(120000) Then Throw New TimeoutException("Der Ablauf hängt.")
        If Fehler IsNot Nothing Then Throw New Exception(Fehler.Message, Fehler)
    End Sub

    ''' <summary>
    ''' Reiht eine Antwort ein: sie wird bei jedem Tick versucht und gilt als erledigt, sobald
    ''' sie True zurückgibt.
    ''' </summary>
    Public Sub Antwort(ByVal Aktion As Func(Of Boolean))
        Antworten.Enqueue(Aktion)
    End Sub

    ''' <summary>Antwortet dem sichtbaren Dialog Dialog mit dem Klick auf Knopf.</summary>
    Public Sub Klicken(ByVal Dialog As Form, ByVal Knopf As Button)
        Antwort(Function()
                    If Not Dialog.Visible Then Return False
                    Knopf.PerformClick()
                    Return True
                End Function)
    End Sub

    ''' <summary>Öffnet über Datei > Neu ein Projekt der Art, die Art im FormatDialog wählt.</summary>
    Public Function NeuesFenster(ByVal Art As RadioButton) As Form
        Formulare.Hauptfenster.Show()
        Art.Checked = True
        Klicken(Formulare.FormatDialog, Formulare.FormatDialog.OK_Button)
        Formulare.Hauptfenster.NeuToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Return Formulare.Hauptfenster.ActiveMdiChild
    End Function

    ''' <summary>Trägt im sichtbaren Dateidialog den Pfad ein und bestätigt ihn.</summary>
    Public Sub DateiWählen(ByVal Dialog As FileDialog, ByVal Pfad As String)
        Dim Gesehen As Date
        Antwort(Function()
                    Dim Fenster = CType(Feld(GetType(FileDialog), "form", Dialog), Form)
                    If Fenster Is Nothing OrElse Not Fenster.Visible Then Return False
                    ' Monos Dateidialog legt im Hintergrund Vorschaubilder an; wer ihn schließt,
                    ' bevor das fertig ist, wartet für immer auf diesen Thread.
                    If Gesehen = Nothing Then Gesehen = Date.Now
                    If Date.Now < Gesehen.AddSeconds(1) Then Return False
                    CType(Feld(GetType(FileDialog), "fileNameComboBox", Dialog), ComboBox).Text = Pfad
                    CType(Feld(GetType(FileDialog), "openSaveButton", Dialog), Button).PerformClick()
                    Return True
                End Function)
    End Sub

    ''' <summary>Ein inneres Feld der Dialoge von Mono.</summary>
    Public Function Feld(ByVal Typ As Type, ByVal Name As String, ByVal Objekt As Object) As Object
        Return Typ.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Objekt)
    End Function

    Private Beschäftigt As Boolean
    Private Uhr As System.Windows.Forms.Timer

    ' Mono ruft einen Timer nicht wieder, solange sein Tick läuft: jeder Tick stellt eine neue Uhr,
    ' damit auch Dialoge Antwort bekommen, die eine Antwort öffnet.
    Private Sub UhrStellen()
        If Uhr IsNot Nothing Then Uhr.Stop()
        Uhr = New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Uhr.Tick, AddressOf Antworten_Tick
        Uhr.Start()
    End Sub

    Private Sub Antworten_Tick(sender As Object, e As EventArgs)
        UhrStellen()
        If Beschäftigt Then
            ' Während eine Antwort läuft, kann nur die Registrierung dazwischen kommen.
            If Formulare.LoginForm1.Visible Then Formulare.LoginForm1.Cancel.PerformClick()
            Return
        End If
        Beschäftigt = True
        Try
            ' Die Registrierung bleibt in Kraft: erscheint ihr Dialog ohne eine Antwort des Tests,
            ' bricht der Test ihn ab wie ein Benutzer, der sich nicht registriert.
            If Antworten.Count > 0 AndAlso Antworten.Peek()() Then
                Antworten.Dequeue()
            ElseIf Formulare.LoginForm1.Visible Then
                Formulare.LoginForm1.Cancel.PerformClick()
            End If
        Finally
            Beschäftigt = False
        End Try
    End Sub

    ''' <summary>Klickt ein Steuerelement an, das keinen PerformClick kennt.</summary>
    Public Sub Anklicken(ByVal Feld As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Feld, {EventArgs.Empty})
    End Sub

    ''' <summary>Lässt die Nachrichtenschleife laufen, bis Bedingung gilt (höchstens 10 s).</summary>
    Public Function Warten(ByVal Bedingung As Func(Of Boolean)) As Boolean
        Dim Ende = Date.Now.AddSeconds(10)
        Do Until Bedingung() OrElse Date.Now > Ende
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return Bedingung()
    End Function
End Module
