Public Class VerlaufDialog
    Inherits System.Windows.Forms.Form
    Friend ListBox1 As ListBox
End Class
