Public Class SuchDialog
    Inherits System.Windows.Forms.Form
    Friend ListBox2 As ListBox
End Class
