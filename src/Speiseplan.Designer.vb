Partial Class Speiseplan
    Inherits System.Windows.Forms.Form
    Friend DateTimePicker1 As DateTimePicker
    Friend Label1, Label2, Label3 As Label
End Class
