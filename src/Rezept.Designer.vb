<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rezept
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Rezept))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.NumericUpDown5 = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.NumericUpDown6 = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Size = New System.Drawing.Size(560, 31)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(12, 52)
        Me.PictureBox1.Size = New System.Drawing.Size(240, 138)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.Name = "PictureBox1"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(262, 52)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Size = New System.Drawing.Size(310, 138)
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 200)
        Me.Label1.Text = "Anzahl"
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(66, 200)
        Me.Label2.Text = "Eigenschaft 1"
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(160, 200)
        Me.Label3.Text = "Einheit"
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(234, 200)
        Me.Label4.Text = "Eigenschaft 2"
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(328, 200)
        Me.Label5.Text = "Zutat"
        Me.Label5.Name = "Label5"
        '
        'ComboBox1
        '
        Me.ComboBox1.Items.AddRange(New Object() {"1/4", "1/2", "1", "1,5", "2", "3", "4", "5", "6", "8", "10", "100", "125", "200", "250", "500"})
        Me.ComboBox1.Location = New System.Drawing.Point(12, 216)
        Me.ComboBox1.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.TabIndex = 2
        '
        'ComboBox2
        '
        Me.ComboBox2.Items.AddRange(New Object() {"gehäuft", "gestrichen", "groß", "klein", "mittelgroß", "frisch"})
        Me.ComboBox2.Location = New System.Drawing.Point(66, 216)
        Me.ComboBox2.Size = New System.Drawing.Size(90, 21)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.TabIndex = 3
        '
        'ComboBox3
        '
        Me.ComboBox3.Items.AddRange(New Object() {"cm", "Dose", "einige", "EL", "Esslöffel", "etwas", "g", "Glas", "Halme", "Hand voll", "kg", "l", "Liter", "ml", "Päckchen", "Pck", "Prise", "Prisen", "Prs", "Scheiben", "Spritzer", "Stange", "Stangen", "Stück", "Teelöffel", "TL", "Tüte"})
        Me.ComboBox3.Location = New System.Drawing.Point(160, 216)
        Me.ComboBox3.Size = New System.Drawing.Size(70, 21)
        Me.ComboBox3.Sorted = True
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.TabIndex = 4
        '
        'ComboBox4
        '
        Me.ComboBox4.Items.AddRange(New Object() {"gehackt", "gewürfelt", "gerieben", "geschält", "in Scheiben"})
        Me.ComboBox4.Location = New System.Drawing.Point(234, 216)
        Me.ComboBox4.Size = New System.Drawing.Size(90, 21)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.TabIndex = 5
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(328, 216)
        Me.TextBox2.Size = New System.Drawing.Size(160, 20)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(492, 215)
        Me.Button1.Size = New System.Drawing.Size(80, 23)
        Me.Button1.Text = "Hinzufügen"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 7
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(12, 244)
        Me.ListView1.Size = New System.Drawing.Size(560, 140)
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Name = "ListView1"
        Me.ListView1.TabIndex = 8
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Anzahl"
        Me.ColumnHeader1.Width = 60
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Eigenschaft 1"
        Me.ColumnHeader2.Width = 90
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Einheit"
        Me.ColumnHeader3.Width = 70
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Eigenschaft 2"
        Me.ColumnHeader4.Width = 100
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Zutat"
        Me.ColumnHeader5.Width = 220
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 392)
        Me.Label9.Text = "Zubereitung"
        Me.Label9.Name = "Label9"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(12, 410)
        Me.Panel1.Size = New System.Drawing.Size(540, 174)
        Me.Panel1.Name = "Panel1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Size = New System.Drawing.Size(520, 6600)
        Me.Panel2.Name = "Panel2"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(46, 85)
        Me.Button2.Size = New System.Drawing.Size(150, 23)
        Me.Button2.Text = "Schritt hinzufügen"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 9
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Enabled = False
        Me.VScrollBar1.SmallChange = 66
        Me.VScrollBar1.Location = New System.Drawing.Point(555, 410)
        Me.VScrollBar1.Size = New System.Drawing.Size(17, 160)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(590, 12)
        Me.Label10.Text = "Portionen"
        Me.Label10.Name = "Label10"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(590, 28)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDown2.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(590, 58)
        Me.Label11.Text = "Kalorien"
        Me.Label11.Name = "Label11"
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Location = New System.Drawing.Point(590, 74)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumericUpDown3.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(590, 104)
        Me.Label12.Text = "Fett (g)"
        Me.Label12.Name = "Label12"
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.Location = New System.Drawing.Point(590, 120)
        Me.NumericUpDown4.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDown4.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(590, 150)
        Me.Label13.Text = "Kohlenhydrate (g)"
        Me.Label13.Name = "Label13"
        '
        'NumericUpDown5
        '
        Me.NumericUpDown5.Location = New System.Drawing.Point(590, 166)
        Me.NumericUpDown5.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDown5.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.TabIndex = 14
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(590, 196)
        Me.Label14.Text = "Eiweiß (g)"
        Me.Label14.Name = "Label14"
        '
        'NumericUpDown6
        '
        Me.NumericUpDown6.Location = New System.Drawing.Point(590, 212)
        Me.NumericUpDown6.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDown6.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.NumericUpDown6.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(590, 244)
        Me.Label15.Text = "Tipp"
        Me.Label15.Name = "Label15"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(590, 260)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Size = New System.Drawing.Size(190, 324)
        Me.TextBox5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(400, 592)
        Me.Label6.Text = "Label6"
        Me.Label6.Visible = False
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(400, 592)
        Me.Label7.Text = "Label7"
        Me.Label7.Visible = False
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(400, 592)
        Me.Label8.Text = "Label8"
        Me.Label8.Visible = False
        Me.Label8.Name = "Label8"
        '
        'Rezept
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 596)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.VScrollBar1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.NumericUpDown3)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.NumericUpDown4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.NumericUpDown5)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.NumericUpDown6)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Rezept"
        Me.Text = "Rezept"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents ListView1 As ListView
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents VScrollBar1 As VScrollBar
    Friend WithEvents Label10 As Label
    Friend WithEvents NumericUpDown2 As NumericUpDown
    Friend WithEvents Label11 As Label
    Friend WithEvents NumericUpDown3 As NumericUpDown
    Friend WithEvents Label12 As Label
    Friend WithEvents NumericUpDown4 As NumericUpDown
    Friend WithEvents Label13 As Label
    Friend WithEvents NumericUpDown5 As NumericUpDown
    Friend WithEvents Label14 As Label
    Friend WithEvents NumericUpDown6 As NumericUpDown
    Friend WithEvents Label15 As Label
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
End Class
