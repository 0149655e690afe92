Partial Class Rezept
    Inherits System.Windows.Forms.Form
    Friend TextBox1, TextBox2, TextBox3, TextBox5 As TextBox
    Friend PictureBox1 As PictureBox
    Friend NumericUpDown2, NumericUpDown3, NumericUpDown4, NumericUpDown5, NumericUpDown6 As NumericUpDown
    Friend ListView1 As ListView
    Friend VScrollBar1 As VScrollBar
    Friend Button2 As Button
    Friend ComboBox1, ComboBox2, ComboBox3 As ComboBox
    Friend Label6, Label7, Label8 As Label
End Class
