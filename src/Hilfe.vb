''' <summary>
''' Help window that takes topics and pages from Hilfe.ini in the application's data folder, showing
''' each topic's sub-topic list and paging through its text. Every navigation handler sets Thema and
''' two flags, then calls Themenwechsel, which records the visit, reloads the list and shows page
''' one. Übernahme decides whether the list selection replaces Thema. Zählen decides whether the
''' visit is added to the history.
''' </summary>
Public Class Hilfe
   Const HilfeDatei = "Hilfe.ini"
   Dim Ini As New IniDatei
   Dim Thema As String
   Dim Seite As Integer
   ''' <summary>
   ''' History starts at index 1 and leaves slot 0 unused; Verlaufszahl is the index of the current
   ''' entry.
   ''' </summary>
   Dim Verlauf(0 To 99) As String
   Dim Verlaufszahl As Integer
   Dim Übernahme As Boolean
   Dim Zählen As Boolean

   Private Sub Hilfe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
      Verlaufszahl = 0
      Thema = "Hilfe"
      Übernahme = False
      Zählen = True
      Themenwechsel()
   End Sub

   Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
      Themenwechsel()
   End Sub

   Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
      Seite -= 1
      If Seite = 1 Then Button5.Enabled = False
      Button6.Enabled = True
      TextBox1.Text = Ini.WertLesen(Thema, "Seite" & Seite, "", 1024)
   End Sub

   Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
      Seite += 1
      ' The page count is read again on each click from the "Seiten" key, and Int followed by CInt
      ' truncates it.
      Dim maximum = CInt(Int(Ini.WertLesen(Thema, "Seiten", "", 1024)))
      If Seite = maximum Then Button6.Enabled = False
      Button5.Enabled = True
      TextBox1.Text = Ini.WertLesen(Thema, "Seite" & Seite, "", 1024)
   End Sub

   Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
      Suchen()
   End Sub

   Sub Themenwechsel()
      ' Handlers set Übernahme to False so that their own Thema is used; the method then restores
      ' True, so later list clicks take the selected item as the topic.
      If Übernahme = True Then Thema = CStr(ListBox1.SelectedItem)
      If Zählen = True Then
         Verlaufszahl += 1
         ' The array grows by one slot each time the index passes 99.
         If Verlaufszahl > UBound(Verlauf) Then ReDim Preserve Verlauf(Verlaufszahl)
         Verlauf(Verlaufszahl) = Thema
      End If
      Ini.Pfad = My.Application.Info.DirectoryPath & "\data\" & HilfeDatei
      ListBox1.Items.Clear()
      ' "Max" gives the number of entries; for example, Max=3 adds the keys Thema1, Thema2 and
      ' Thema3.
      Dim maximum = CInt(Int(Ini.WertLesen(Thema, "Max", "", 1024)))
      For p = 1 To maximum
         ListBox1.Items.Add(Ini.WertLesen(Thema, "Thema" & p, "", 1024))
      Next
      Seite = 1
      Dim pageMax = CInt(Int(Ini.WertLesen(Thema, "Seiten", "", 1024)))
      Button5.Enabled = False
      ' When Seiten=1, both paging buttons end up disabled.
      If Seite = pageMax Then
         Button6.Enabled = False
      Else
         Button6.Enabled = True
      End If
      TextBox1.Text = Ini.WertLesen(Thema, "Seite1", "", 1024)
      Übernahme = True
      Zählen = True
   End Sub

   Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
      Thema = "Index"
      Übernahme = False
      Themenwechsel()
   End Sub

   Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
      ' Going back needs at least two entries. From 2, it shows Verlauf(1) and does not record the
      ' visit again, so the next visit overwrites slot 2.
      If Verlaufszahl <= 1 Then Exit Sub
      Verlaufszahl -= 1
      Thema = Verlauf(Verlaufszahl)
      Übernahme = False
      Zählen = False
      Themenwechsel()
   End Sub

   Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
      VerlaufDialog.ListBox1.Items.Clear()
      For p = 1 To UBound(Verlauf)
         ' Listing stops at the first empty slot.
         If Verlauf(p) <> "" Then
            VerlaufDialog.ListBox1.Items.Add(Verlauf(p))
         Else
            Exit For
         End If
      Next
      VerlaufDialog.ShowDialog()
      If VerlaufDialog.DialogResult = DialogResult.OK Then
         Thema = CStr(VerlaufDialog.ListBox1.SelectedItem)
         Übernahme = False
         Themenwechsel()
      End If
   End Sub

   Sub IndexStart()
      Verlaufszahl = 0
      Thema = "Index"
      Übernahme = False
      Zählen = True
      Themenwechsel()
   End Sub

   Sub SuchStart()
      Verlaufszahl = 0
      ' Emptying slot 1 leaves the history dialog blank until a topic is opened.
      Verlauf(1) = ""
      Suchen()
   End Sub

   Sub Suchen()
      SuchDialog.ShowDialog()
      If SuchDialog.DialogResult = DialogResult.OK Then
         Thema = CStr(SuchDialog.ListBox2.SelectedItem)
         Übernahme = False
         Themenwechsel()
      End If
   End Sub
End Class
