<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Button26 = New System.Windows.Forms.Button
        Me.Button25 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Text4 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ComboBox7 = New System.Windows.Forms.ComboBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.ComboBox10 = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.ComboBox9 = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Button9 = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.ComboBox6 = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Button34 = New System.Windows.Forms.Button
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.ComboBox13 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ComboBox12 = New System.Windows.Forms.ComboBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Button30 = New System.Windows.Forms.Button
        Me.Button29 = New System.Windows.Forms.Button
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.Button28 = New System.Windows.Forms.Button
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.Button27 = New System.Windows.Forms.Button
        Me.ComboBox11 = New System.Windows.Forms.ComboBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.ComboBox8 = New System.Windows.Forms.ComboBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.TextBox17 = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Button33 = New System.Windows.Forms.Button
        Me.Button32 = New System.Windows.Forms.Button
        Me.Button31 = New System.Windows.Forms.Button
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Button14 = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        'TabControl1
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(748, 611)
        Me.TabControl1.TabIndex = 0
        'TabPage4
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.Button26)
        Me.TabPage4.Controls.Add(Me.Button25)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.Button20)
        Me.TabPage4.Controls.Add(Me.Button24)
        Me.TabPage4.Controls.Add(Me.Button23)
        Me.TabPage4.Controls.Add(Me.Button22)
        Me.TabPage4.Controls.Add(Me.ProgressBar1)
        Me.TabPage4.Controls.Add(Me.Button12)
        Me.TabPage4.Controls.Add(Me.Button7)
        Me.TabPage4.Controls.Add(Me.Button4)
        Me.TabPage4.Controls.Add(Me.Button3)
        Me.TabPage4.Controls.Add(Me.Button2)
        Me.TabPage4.Controls.Add(Me.TextBox5)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.Button1)
        Me.TabPage4.Controls.Add(Me.Button15)
        Me.TabPage4.Controls.Add(Me.Button18)
        Me.TabPage4.Controls.Add(Me.Button17)
        Me.TabPage4.Controls.Add(Me.Button11)
        Me.TabPage4.Controls.Add(Me.Button10)
        Me.TabPage4.Controls.Add(Me.Button8)
        Me.TabPage4.Controls.Add(Me.Button6)
        Me.TabPage4.Controls.Add(Me.Button5)
        Me.TabPage4.Controls.Add(Me.TextBox8)
        Me.TabPage4.Controls.Add(Me.TextBox4)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.TextBox1)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.Text1)
        Me.TabPage4.Controls.Add(Me.Text2)
        Me.TabPage4.Controls.Add(Me.Text4)
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(740, 585)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Tag = ""
        Me.TabPage4.Text = "Hauptprogramm"
        'Button26
        Me.Button26.Location = New System.Drawing.Point(233, 503)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(114, 26)
        Me.Button26.TabIndex = 154
        Me.Button26.Text = "Lizenz"
        Me.Button26.UseVisualStyleBackColor = True
        'Button25
        Me.Button25.Location = New System.Drawing.Point(627, 456)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(71, 23)
        Me.Button25.TabIndex = 153
        Me.Button25.Text = "Download"
        Me.Button25.UseVisualStyleBackColor = True
        'Label7
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(55, 304)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(101, 18)
        Me.Label7.TabIndex = 152
        Me.Label7.Text = "Schritt 3"
        'Label6
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(55, 203)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(101, 18)
        Me.Label6.TabIndex = 151
        Me.Label6.Text = "Schritt 2"
        'Label3
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(55, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(101, 18)
        Me.Label3.TabIndex = 150
        Me.Label3.Text = "Schritt 1"
        'Button20
        Me.Button20.Location = New System.Drawing.Point(627, 418)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(71, 23)
        Me.Button20.TabIndex = 149
        Me.Button20.Text = "Download"
        Me.Button20.UseVisualStyleBackColor = True
        'Button24
        Me.Button24.Location = New System.Drawing.Point(561, 334)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(137, 29)
        Me.Button24.TabIndex = 148
        Me.Button24.Text = "DXF mit Editor starten"
        Me.Button24.UseVisualStyleBackColor = True
        'Button23
        Me.Button23.Location = New System.Drawing.Point(561, 141)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(137, 29)
        Me.Button23.TabIndex = 147
        Me.Button23.Text = "FEM mit CAD prüfen"
        Me.Button23.UseVisualStyleBackColor = True
        'Button22
        Me.Button22.Location = New System.Drawing.Point(561, 217)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(137, 29)
        Me.Button22.TabIndex = 146
        Me.Button22.Text = "FEM mit Editor prüfen"
        Me.Button22.UseVisualStyleBackColor = True
        'ProgressBar1
        Me.ProgressBar1.Location = New System.Drawing.Point(197, 335)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(334, 21)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 145
        Me.ProgressBar1.Visible = False
        'Button12
        Me.Button12.Location = New System.Drawing.Point(627, 382)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(71, 23)
        Me.Button12.TabIndex = 142
        Me.Button12.Text = "Download"
        Me.Button12.UseVisualStyleBackColor = True
        'Button7
        Me.Button7.Location = New System.Drawing.Point(561, 298)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(137, 29)
        Me.Button7.TabIndex = 140
        Me.Button7.Text = "DXF mit CAD starten"
        Me.Button7.UseVisualStyleBackColor = True
        'Button4
        Me.Button4.Location = New System.Drawing.Point(561, 179)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(137, 29)
        Me.Button4.TabIndex = 139
        Me.Button4.Text = "FEM mit MEANS prüfen"
        Me.Button4.UseVisualStyleBackColor = True
        'Button3
        Me.Button3.Location = New System.Drawing.Point(561, 101)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(137, 29)
        Me.Button3.TabIndex = 138
        Me.Button3.Text = "DXF mit CAD starten"
        Me.Button3.UseVisualStyleBackColor = True
        'Button2
        Me.Button2.Location = New System.Drawing.Point(561, 456)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 23)
        Me.Button2.TabIndex = 136
        Me.Button2.Text = "Suchen"
        Me.Button2.UseVisualStyleBackColor = True
        'TextBox5
        Me.TextBox5.AcceptsReturn = True
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox5.Location = New System.Drawing.Point(194, 456)
        Me.TextBox5.MaxLength = 0
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox5.Size = New System.Drawing.Size(338, 20)
        Me.TextBox5.TabIndex = 134
        'Label12
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(33, 461)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(154, 18)
        Me.Label12.TabIndex = 135
        Me.Label12.Text = "Pfad für Text-Editor:"
        'Button1
        Me.Button1.Location = New System.Drawing.Point(379, 503)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(114, 26)
        Me.Button1.TabIndex = 133
        Me.Button1.Text = "Beenden"
        Me.Button1.UseVisualStyleBackColor = True
        'Button15
        Me.Button15.Location = New System.Drawing.Point(561, 263)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(137, 20)
        Me.Button15.TabIndex = 132
        Me.Button15.Text = "DXF-Datei suchen"
        Me.Button15.UseVisualStyleBackColor = True
        'Button18
        Me.Button18.Location = New System.Drawing.Point(198, 197)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(335, 29)
        Me.Button18.TabIndex = 124
        Me.Button18.Text = "FEM-Solver starten und STA-Datei erzeugen"
        Me.Button18.UseVisualStyleBackColor = True
        'Button17
        Me.Button17.Location = New System.Drawing.Point(561, 61)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(137, 21)
        Me.Button17.TabIndex = 123
        Me.Button17.Text = "Namen generieren"
        Me.Button17.UseVisualStyleBackColor = True
        'Button11
        Me.Button11.Location = New System.Drawing.Point(561, 418)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(60, 23)
        Me.Button11.TabIndex = 119
        Me.Button11.Text = "Suchen"
        Me.Button11.UseVisualStyleBackColor = True
        'Button10
        Me.Button10.Location = New System.Drawing.Point(561, 383)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(60, 23)
        Me.Button10.TabIndex = 118
        Me.Button10.Text = "Suchen"
        Me.Button10.UseVisualStyleBackColor = True
        'Button8
        Me.Button8.Location = New System.Drawing.Point(196, 300)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(335, 29)
        Me.Button8.TabIndex = 116
        Me.Button8.Text = "DXF-Datei mit Spannungsverteilung erzeugen"
        Me.Button8.UseVisualStyleBackColor = True
        'Button6
        Me.Button6.Location = New System.Drawing.Point(561, 25)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(137, 20)
        Me.Button6.TabIndex = 115
        Me.Button6.Text = "DXF-Datei suchen"
        Me.Button6.UseVisualStyleBackColor = True
        'Button5
        Me.Button5.Location = New System.Drawing.Point(197, 106)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(335, 29)
        Me.Button5.TabIndex = 114
        Me.Button5.Text = "FEM-Datei aus DXF-Datei erzeugen"
        Me.Button5.UseVisualStyleBackColor = True
        'TextBox8
        Me.TextBox8.AcceptsReturn = True
        Me.TextBox8.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox8.Location = New System.Drawing.Point(197, 25)
        Me.TextBox8.MaxLength = 0
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox8.Size = New System.Drawing.Size(335, 20)
        Me.TextBox8.TabIndex = 113
        'TextBox4
        Me.TextBox4.AcceptsReturn = True
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox4.Location = New System.Drawing.Point(194, 420)
        Me.TextBox4.MaxLength = 0
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox4.Size = New System.Drawing.Size(338, 20)
        Me.TextBox4.TabIndex = 111
        'Label15
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(33, 425)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(154, 18)
        Me.Label15.TabIndex = 112
        Me.Label15.Text = "Pfad für FEM-System MEANS:"
        'TextBox1
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(194, 384)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(338, 20)
        Me.TextBox1.TabIndex = 109
        'Label14
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(33, 390)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(124, 18)
        Me.Label14.TabIndex = 110
        Me.Label14.Text = "Pfad für CAD-System:"
        'Text1
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(197, 63)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(335, 20)
        Me.Text1.TabIndex = 93
        'Text2
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(198, 162)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(334, 20)
        Me.Text2.TabIndex = 92
        'Text4
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.SystemColors.Window
        Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text4.Location = New System.Drawing.Point(197, 264)
        Me.Text4.MaxLength = 0
        Me.Text4.Name = "Text4"
        Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text4.Size = New System.Drawing.Size(334, 20)
        Me.Text4.TabIndex = 91
        'Label1
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(32, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(101, 18)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "FEM-Strukturdatei:"
        'Label2
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(33, 165)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(101, 18)
        Me.Label2.TabIndex = 103
        Me.Label2.Text = "STA-Ergebnisdatei:"
        'Label4
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(32, 267)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(115, 18)
        Me.Label4.TabIndex = 102
        Me.Label4.Text = "DXF-Ausgabedatei:"
        'Label5
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(33, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(115, 18)
        Me.Label5.TabIndex = 101
        Me.Label5.Text = "DXF-Eingabedatei:"
        'TabPage1
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.ComboBox7)
        Me.TabPage1.Controls.Add(Me.Label54)
        Me.TabPage1.Controls.Add(Me.TextBox14)
        Me.TabPage1.Controls.Add(Me.Label53)
        Me.TabPage1.Controls.Add(Me.Label52)
        Me.TabPage1.Controls.Add(Me.TextBox13)
        Me.TabPage1.Controls.Add(Me.Label51)
        Me.TabPage1.Controls.Add(Me.Label50)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label48)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.TextBox10)
        Me.TabPage1.Controls.Add(Me.TextBox11)
        Me.TabPage1.Controls.Add(Me.TextBox12)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.TextBox9)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.TextBox7)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.TextBox6)
        Me.TabPage1.Controls.Add(Me.Label40)
        Me.TabPage1.Controls.Add(Me.ComboBox10)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.ComboBox9)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.Button9)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.ComboBox6)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.ComboBox5)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.ComboBox4)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(740, 585)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "DXF-Layer"
        'ComboBox7
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Items.AddRange(New Object() {"0.3", "0.22", "0.2"})
        Me.ComboBox7.Location = New System.Drawing.Point(251, 186)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(116, 21)
        Me.ComboBox7.TabIndex = 198
        Me.ComboBox7.Text = "0.3"
        'Label54
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(458, 182)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(183, 13)
        Me.Label54.TabIndex = 197
        Me.Label54.Text = "Layer-Beispiel ohne Voreinstellungen:"
        'TextBox14
        Me.TextBox14.Location = New System.Drawing.Point(251, 111)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(116, 20)
        Me.TextBox14.TabIndex = 196
        Me.TextBox14.Text = "0.00"
        'Label53
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(126, 114)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(43, 13)
        Me.Label53.TabIndex = 195
        Me.Label53.Text = "Z-Wert:"
        'Label52
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(442, 457)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(213, 13)
        Me.Label52.TabIndex = 192
        Me.Label52.Text = "z.B. Eigengewicht:   LASTEN_LF1_Gy-9.81"
        'TextBox13
        Me.TextBox13.Location = New System.Drawing.Point(251, 218)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(116, 20)
        Me.TextBox13.TabIndex = 191
        Me.TextBox13.Text = "1.0"
        'Label51
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(126, 457)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(258, 13)
        Me.Label51.TabIndex = 190
        Me.Label51.Text = "z.B. Linienlast:   LASTEN_LF3_lx-0.1_Nm-1_LF6_lz-3"
        'Label50
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(442, 429)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(263, 13)
        Me.Label50.TabIndex = 189
        Me.Label50.Text = "z.B. Knotenlast:   LASTEN_LF2_fx-1500N_LF5_fy15N"
        'Label49
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(126, 429)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(286, 13)
        Me.Label49.TabIndex = 188
        Me.Label49.Text = "z.B. Flächenlast:   LASTEN_LF1_qz-3_kN*m-2_LF4_qz-1.5"
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(13, 436)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(67, 16)
        Me.Label25.TabIndex = 187
        Me.Label25.Text = "LASTEN"
        'Label48
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(458, 231)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(238, 13)
        Me.Label48.TabIndex = 186
        Me.Label48.Text = "Bau/Architektur:  MATER_E3E+7_P0.2_D0.18m"
        'Label46
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(605, 300)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(69, 13)
        Me.Label46.TabIndex = 185
        Me.Label46.Text = "LAGER_VX0"
        'Label47
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(458, 300)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(132, 13)
        Me.Label47.TabIndex = 184
        Me.Label47.Text = "Festhaltung in X-Richtung:"
        'Label45
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(458, 384)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(122, 13)
        Me.Label45.TabIndex = 183
        Me.Label45.Text = "Einspannung 2D-Platte: "
        'Label44
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(605, 384)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(117, 13)
        Me.Label44.TabIndex = 182
        Me.Label44.Text = "LAGER_Vz0_Dx0_Dy0"
        'Label39
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(605, 356)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(91, 13)
        Me.Label39.TabIndex = 180
        Me.Label39.Text = "LAGER_Vx0_Vy0"
        'Label41
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(458, 356)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(134, 13)
        Me.Label41.TabIndex = 179
        Me.Label41.Text = "Einspannung 2D-Scheibe: "
        'Label42
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(605, 329)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(66, 13)
        Me.Label42.TabIndex = 178
        Me.Label42.Text = "LAGER_vz0"
        'Label43
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(458, 329)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(132, 13)
        Me.Label43.TabIndex = 177
        Me.Label43.Text = "Festhaltung in Z-Richtung:"
        'Label38
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(13, 316)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(58, 16)
        Me.Label38.TabIndex = 176
        Me.Label38.Text = "LAGER"
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(13, 204)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(61, 16)
        Me.Label31.TabIndex = 175
        Me.Label31.Text = "MATER"
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(13, 46)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 16)
        Me.Label16.TabIndex = 174
        Me.Label16.Text = "NETZ"
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(278, 377)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(81, 13)
        Me.Label36.TabIndex = 173
        Me.Label36.Text = "Verdrehung Dz:"
        'Label35
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(278, 338)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(81, 13)
        Me.Label35.TabIndex = 172
        Me.Label35.Text = "Verdrehung Dy:"
        'TextBox10
        Me.TextBox10.Location = New System.Drawing.Point(377, 374)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(37, 20)
        Me.TextBox10.TabIndex = 171
        Me.TextBox10.Text = "0.0"
        'TextBox11
        Me.TextBox11.Location = New System.Drawing.Point(378, 335)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(37, 20)
        Me.TextBox11.TabIndex = 169
        Me.TextBox11.Text = "0.0"
        'TextBox12
        Me.TextBox12.Location = New System.Drawing.Point(378, 297)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(37, 20)
        Me.TextBox12.TabIndex = 167
        Me.TextBox12.Text = "0.0"
        'Label37
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(278, 300)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(81, 13)
        Me.Label37.TabIndex = 166
        Me.Label37.Text = "Verdrehung Dx:"
        'TextBox9
        Me.TextBox9.Location = New System.Drawing.Point(222, 374)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(39, 20)
        Me.TextBox9.TabIndex = 165
        Me.TextBox9.Text = "0.0"
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(126, 377)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(90, 13)
        Me.Label34.TabIndex = 164
        Me.Label34.Text = "Verschiebung Vz:"
        'TextBox7
        Me.TextBox7.Location = New System.Drawing.Point(224, 335)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(39, 20)
        Me.TextBox7.TabIndex = 163
        Me.TextBox7.Text = "0.0"
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(126, 338)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(90, 13)
        Me.Label33.TabIndex = 162
        Me.Label33.Text = "Verschiebung Vy:"
        'TextBox6
        Me.TextBox6.Location = New System.Drawing.Point(224, 297)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(39, 20)
        Me.TextBox6.TabIndex = 161
        Me.TextBox6.Text = "0.0"
        'Label40
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(126, 300)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(90, 13)
        Me.Label40.TabIndex = 149
        Me.Label40.Text = "Verschiebung Vx:"
        'ComboBox10
        Me.ComboBox10.AutoCompleteCustomSource.AddRange(New String() {"0.1", "0.01", "0.5", "0.05", "0.001"})
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Items.AddRange(New Object() {"7800 ", "7.8E-9"})
        Me.ComboBox10.Location = New System.Drawing.Point(251, 252)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(116, 21)
        Me.ComboBox10.TabIndex = 147
        Me.ComboBox10.Text = "7.8E-06"
        'Label32
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(126, 255)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(41, 13)
        Me.Label32.TabIndex = 146
        Me.Label32.Text = "Dichte:"
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(458, 206)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(272, 13)
        Me.Label24.TabIndex = 145
        Me.Label24.Text = "Maschinenbau: MATER_E210000_P0.3_D1.0_R7.8E-6"
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(640, 159)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(61, 13)
        Me.Label26.TabIndex = 143
        Me.Label26.Text = "MATERIAL"
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(458, 159)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(172, 13)
        Me.Label27.TabIndex = 142
        Me.Label27.Text = "Layer-Beispiel mit Voreinstellungen:"
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(126, 221)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 13)
        Me.Label28.TabIndex = 140
        Me.Label28.Text = "Dicke:"
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(126, 189)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(71, 13)
        Me.Label29.TabIndex = 138
        Me.Label29.Text = "Poisson-Zahl:"
        'ComboBox9
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Items.AddRange(New Object() {"210000 N/mm²", "210000000000 N/m²", "3E+7 kN/m²"})
        Me.ComboBox9.Location = New System.Drawing.Point(251, 156)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(116, 21)
        Me.ComboBox9.TabIndex = 137
        Me.ComboBox9.Text = "210000"
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(126, 159)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(49, 13)
        Me.Label30.TabIndex = 136
        Me.Label30.Text = "E-Modul:"
        'Button9
        Me.Button9.Location = New System.Drawing.Point(251, 501)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(247, 26)
        Me.Button9.TabIndex = 134
        Me.Button9.Text = "Datei Default.txt erzeugen"
        Me.Button9.UseVisualStyleBackColor = True
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(458, 80)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(149, 13)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "NETZ_QUA4S_V4X4_F0.125"
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(458, 57)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(183, 13)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "Layer-Beispiel ohne Voreinstellungen:"
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(640, 34)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(36, 13)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "NETZ"
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(458, 34)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(172, 13)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Layer-Beispiel mit Voreinstellungen:"
        'ComboBox6
        Me.ComboBox6.AutoCompleteCustomSource.AddRange(New String() {"0.1", "0.01", "0.5", "0.05", "0.001"})
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"0.5", "0.1", "0.05", "0.01", "0.005", "0.001"})
        Me.ComboBox6.Location = New System.Drawing.Point(251, 78)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(116, 21)
        Me.ComboBox6.TabIndex = 6
        Me.ComboBox6.Text = "0.1"
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(126, 81)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(62, 13)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Fangradius:"
        'ComboBox5
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"2X2", "4X4", "6X6", "8X8", "10X10", "12X12", "14X14"})
        Me.ComboBox5.Location = New System.Drawing.Point(251, 46)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(116, 21)
        Me.ComboBox5.TabIndex = 4
        Me.ComboBox5.Text = "8X8"
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(126, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Verfeinerung:"
        'ComboBox4
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"2D-Scheiben", "TRI3S", "QUA4S", "TRI6S", "QUA8S", "2D-Platten", "PDK3S", "PDK4S", "PLA6S", "PLA8S", "2D-Redationsscheiben", "TRIX3", "QUAX4", "TRIX6", "QUAX8"})
        Me.ComboBox4.Location = New System.Drawing.Point(251, 16)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(116, 21)
        Me.ComboBox4.TabIndex = 2
        Me.ComboBox4.Text = "QUA4S"
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(126, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 13)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Elementtyp:"
        'TabPage3
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.Button34)
        Me.TabPage3.Controls.Add(Me.TextBox3)
        Me.TabPage3.Controls.Add(Me.Label73)
        Me.TabPage3.Controls.Add(Me.CheckBox9)
        Me.TabPage3.Controls.Add(Me.ComboBox13)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.ComboBox12)
        Me.TabPage3.Controls.Add(Me.Label72)
        Me.TabPage3.Controls.Add(Me.Label71)
        Me.TabPage3.Controls.Add(Me.TextBox2)
        Me.TabPage3.Controls.Add(Me.Button30)
        Me.TabPage3.Controls.Add(Me.Button29)
        Me.TabPage3.Controls.Add(Me.Label70)
        Me.TabPage3.Controls.Add(Me.Label69)
        Me.TabPage3.Controls.Add(Me.Label68)
        Me.TabPage3.Controls.Add(Me.Label67)
        Me.TabPage3.Controls.Add(Me.Label66)
        Me.TabPage3.Controls.Add(Me.Label65)
        Me.TabPage3.Controls.Add(Me.Label64)
        Me.TabPage3.Controls.Add(Me.Label63)
        Me.TabPage3.Controls.Add(Me.Label62)
        Me.TabPage3.Controls.Add(Me.Label61)
        Me.TabPage3.Controls.Add(Me.Label60)
        Me.TabPage3.Controls.Add(Me.Label59)
        Me.TabPage3.Controls.Add(Me.Label58)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.PictureBox14)
        Me.TabPage3.Controls.Add(Me.Button28)
        Me.TabPage3.Controls.Add(Me.CheckBox8)
        Me.TabPage3.Controls.Add(Me.Button27)
        Me.TabPage3.Controls.Add(Me.ComboBox11)
        Me.TabPage3.Controls.Add(Me.PictureBox13)
        Me.TabPage3.Controls.Add(Me.ComboBox8)
        Me.TabPage3.Controls.Add(Me.CheckBox7)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.PictureBox8)
        Me.TabPage3.Controls.Add(Me.PictureBox9)
        Me.TabPage3.Controls.Add(Me.PictureBox10)
        Me.TabPage3.Controls.Add(Me.PictureBox11)
        Me.TabPage3.Controls.Add(Me.PictureBox12)
        Me.TabPage3.Controls.Add(Me.PictureBox7)
        Me.TabPage3.Controls.Add(Me.CheckBox6)
        Me.TabPage3.Controls.Add(Me.PictureBox6)
        Me.TabPage3.Controls.Add(Me.PictureBox5)
        Me.TabPage3.Controls.Add(Me.PictureBox4)
        Me.TabPage3.Controls.Add(Me.PictureBox3)
        Me.TabPage3.Controls.Add(Me.PictureBox2)
        Me.TabPage3.Controls.Add(Me.PictureBox1)
        Me.TabPage3.Controls.Add(Me.CheckBox15)
        Me.TabPage3.Controls.Add(Me.CheckBox14)
        Me.TabPage3.Controls.Add(Me.CheckBox13)
        Me.TabPage3.Controls.Add(Me.CheckBox12)
        Me.TabPage3.Controls.Add(Me.CheckBox11)
        Me.TabPage3.Controls.Add(Me.CheckBox5)
        Me.TabPage3.Controls.Add(Me.CheckBox4)
        Me.TabPage3.Controls.Add(Me.CheckBox3)
        Me.TabPage3.Controls.Add(Me.CheckBox2)
        Me.TabPage3.Controls.Add(Me.CheckBox1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(740, 585)
        Me.TabPage3.TabIndex = 6
        Me.TabPage3.Text = "DXF-Ausgabe"
        'Button34
        Me.Button34.Location = New System.Drawing.Point(591, 407)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(110, 23)
        Me.Button34.TabIndex = 62
        Me.Button34.Text = "Farben drehen"
        Me.Button34.UseVisualStyleBackColor = True
        'TextBox3
        Me.TextBox3.Location = New System.Drawing.Point(541, 142)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(57, 20)
        Me.TextBox3.TabIndex = 61
        Me.TextBox3.Text = "1.0"
        'Label73
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(419, 145)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(102, 13)
        Me.Label73.TabIndex = 60
        Me.Label73.Text = "Verformungsfaktor ="
        'CheckBox9
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(36, 423)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(109, 17)
        Me.CheckBox9.TabIndex = 59
        Me.CheckBox9.Text = "Kontroll-Ausdruck"
        Me.CheckBox9.UseVisualStyleBackColor = True
        'ComboBox13
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(123, 182)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(57, 21)
        Me.ComboBox13.TabIndex = 58
        Me.ComboBox13.Text = "1"
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(33, 186)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 57
        Me.Label10.Text = "Lastfall ="
        'ComboBox12
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Items.AddRange(New Object() {"MPa und mm", "N/mm*mm und mm", "N/m*m und m", "kN/m*m und m", "keine Einheiten"})
        Me.ComboBox12.Location = New System.Drawing.Point(123, 378)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(96, 21)
        Me.ComboBox12.TabIndex = 56
        Me.ComboBox12.Text = "MPa und mm"
        'Label72
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(33, 381)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(57, 13)
        Me.Label72.TabIndex = 55
        Me.Label72.Text = "Einheiten="
        'Label71
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(33, 347)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(73, 13)
        Me.Label71.TabIndex = 53
        Me.Label71.Text = "Schriftgröße ="
        'TextBox2
        Me.TextBox2.Location = New System.Drawing.Point(123, 345)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(57, 20)
        Me.TextBox2.TabIndex = 52
        Me.TextBox2.Text = "5"
        'Button30
        Me.Button30.Location = New System.Drawing.Point(591, 374)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(110, 23)
        Me.Button30.TabIndex = 51
        Me.Button30.Text = "Legende sichern"
        Me.Button30.UseVisualStyleBackColor = True
        'Button29
        Me.Button29.Location = New System.Drawing.Point(591, 342)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(110, 23)
        Me.Button29.TabIndex = 50
        Me.Button29.Text = "Legende einladen"
        Me.Button29.UseVisualStyleBackColor = True
        'Label70
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(299, 303)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(48, 13)
        Me.Label70.TabIndex = 49
        Me.Label70.Text = "Schwarz"
        'Label69
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(299, 265)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(24, 13)
        Me.Label69.TabIndex = 48
        Me.Label69.Text = "Rot"
        'Label68
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(299, 230)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(28, 13)
        Me.Label68.TabIndex = 47
        Me.Label68.Text = "Blau"
        'Label67
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(299, 150)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(28, 13)
        Me.Label67.TabIndex = 46
        Me.Label67.Text = "Blau"
        'Label66
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(299, 108)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(24, 13)
        Me.Label66.TabIndex = 45
        Me.Label66.Text = "Rot"
        'Label65
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(299, 69)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(48, 13)
        Me.Label65.TabIndex = 44
        Me.Label65.Text = "Schwarz"
        'Label64
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(299, 33)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(48, 13)
        Me.Label64.TabIndex = 43
        Me.Label64.Text = "Schwarz"
        'Label63
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(499, 485)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(28, 13)
        Me.Label63.TabIndex = 42
        Me.Label63.Text = "Blau"
        'Label62
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(499, 459)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(31, 13)
        Me.Label62.TabIndex = 41
        Me.Label62.Text = "Cyan"
        'Label61
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(499, 433)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(45, 13)
        Me.Label61.TabIndex = 40
        Me.Label61.Text = "Hellblau"
        'Label60
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(499, 407)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(30, 13)
        Me.Label60.TabIndex = 39
        Me.Label60.Text = "Grau"
        'Label59
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(499, 381)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(30, 13)
        Me.Label59.TabIndex = 38
        Me.Label59.Text = "Grün"
        'Label58
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(499, 355)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(29, 13)
        Me.Label58.TabIndex = 37
        Me.Label58.Text = "Gelb"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(499, 328)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 13)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "Rot"
        'PictureBox14
        Me.PictureBox14.BackColor = System.Drawing.Color.Blue
        Me.PictureBox14.Location = New System.Drawing.Point(422, 478)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(56, 20)
        Me.PictureBox14.TabIndex = 35
        Me.PictureBox14.TabStop = False
        'Button28
        Me.Button28.Location = New System.Drawing.Point(42, 495)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(84, 23)
        Me.Button28.TabIndex = 34
        Me.Button28.Text = "Cancel"
        Me.Button28.UseVisualStyleBackColor = True
        'CheckBox8
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Checked = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.Location = New System.Drawing.Point(422, 251)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(168, 17)
        Me.CheckBox8.TabIndex = 33
        Me.CheckBox8.Text = "Max- und Min-Werte anzeigen"
        Me.CheckBox8.UseVisualStyleBackColor = True
        'Button27
        Me.Button27.Location = New System.Drawing.Point(185, 495)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(180, 23)
        Me.Button27.TabIndex = 32
        Me.Button27.Text = "Sichern und zurück"
        Me.Button27.UseVisualStyleBackColor = True
        'ComboBox11
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Items.AddRange(New Object() {"in X-Richtung", "in Y-Richtung", "in Z-Richtung"})
        Me.ComboBox11.Location = New System.Drawing.Point(568, 105)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(125, 21)
        Me.ComboBox11.TabIndex = 31
        Me.ComboBox11.Text = "in Y-Richtung"
        'PictureBox13
        Me.PictureBox13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureBox13.Location = New System.Drawing.Point(422, 452)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(56, 20)
        Me.PictureBox13.TabIndex = 28
        Me.PictureBox13.TabStop = False
        'ComboBox8
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Items.AddRange(New Object() {"v.Mises-Vergleichsspannung", "SIGXX", "SIGYY", "SIGZZ", "SIGXY", "SIGYZ", "SIGXZ", "S1 Zug-Hauptspannung", "S3 Druck-Hauptspannung", "Biegemoment MXX", "Biegemoment MYY", "Biegemoment MXY", "Querkraft QXZ", "Querkraft QYZ"})
        Me.ComboBox8.Location = New System.Drawing.Point(568, 29)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(125, 21)
        Me.ComboBox8.TabIndex = 26
        Me.ComboBox8.Text = "v.Mises-Vergleichsspannung"
        'CheckBox7
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(421, 214)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(177, 17)
        Me.CheckBox7.TabIndex = 25
        Me.CheckBox7.Text = "Auflagerkräfte mit Knotenwerten"
        Me.CheckBox7.UseVisualStyleBackColor = True
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(418, 294)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(130, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Legende mit 7 Farben"
        'PictureBox8
        Me.PictureBox8.BackColor = System.Drawing.Color.Aqua
        Me.PictureBox8.Location = New System.Drawing.Point(422, 426)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(56, 20)
        Me.PictureBox8.TabIndex = 23
        Me.PictureBox8.TabStop = False
        'PictureBox9
        Me.PictureBox9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PictureBox9.Location = New System.Drawing.Point(422, 400)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(56, 20)
        Me.PictureBox9.TabIndex = 22
        Me.PictureBox9.TabStop = False
        'PictureBox10
        Me.PictureBox10.BackColor = System.Drawing.Color.LimeGreen
        Me.PictureBox10.Location = New System.Drawing.Point(422, 374)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(56, 20)
        Me.PictureBox10.TabIndex = 21
        Me.PictureBox10.TabStop = False
        'PictureBox11
        Me.PictureBox11.BackColor = System.Drawing.Color.Yellow
        Me.PictureBox11.Location = New System.Drawing.Point(422, 348)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(56, 20)
        Me.PictureBox11.TabIndex = 20
        Me.PictureBox11.TabStop = False
        'PictureBox12
        Me.PictureBox12.BackColor = System.Drawing.Color.Red
        Me.PictureBox12.Location = New System.Drawing.Point(422, 321)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(56, 20)
        Me.PictureBox12.TabIndex = 19
        Me.PictureBox12.TabStop = False
        'PictureBox7
        Me.PictureBox7.BackColor = System.Drawing.Color.Black
        Me.PictureBox7.Location = New System.Drawing.Point(217, 66)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(56, 20)
        Me.PictureBox7.TabIndex = 18
        Me.PictureBox7.TabStop = False
        'CheckBox6
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.Location = New System.Drawing.Point(36, 68)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox6.TabIndex = 17
        Me.CheckBox6.Text = "Kantenmodell"
        Me.CheckBox6.UseVisualStyleBackColor = True
        'PictureBox6
        Me.PictureBox6.BackColor = System.Drawing.Color.Blue
        Me.PictureBox6.Location = New System.Drawing.Point(217, 146)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(56, 20)
        Me.PictureBox6.TabIndex = 15
        Me.PictureBox6.TabStop = False
        'PictureBox5
        Me.PictureBox5.BackColor = System.Drawing.Color.Red
        Me.PictureBox5.Location = New System.Drawing.Point(217, 104)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(56, 20)
        Me.PictureBox5.TabIndex = 14
        Me.PictureBox5.TabStop = False
        'PictureBox4
        Me.PictureBox4.BackColor = System.Drawing.Color.Black
        Me.PictureBox4.Location = New System.Drawing.Point(217, 297)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(56, 20)
        Me.PictureBox4.TabIndex = 13
        Me.PictureBox4.TabStop = False
        'PictureBox3
        Me.PictureBox3.BackColor = System.Drawing.Color.Red
        Me.PictureBox3.Location = New System.Drawing.Point(217, 259)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(56, 20)
        Me.PictureBox3.TabIndex = 12
        Me.PictureBox3.TabStop = False
        'PictureBox2
        Me.PictureBox2.BackColor = System.Drawing.Color.Blue
        Me.PictureBox2.Location = New System.Drawing.Point(217, 224)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(56, 20)
        Me.PictureBox2.TabIndex = 11
        Me.PictureBox2.TabStop = False
        'PictureBox1
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(217, 30)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(56, 20)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        'CheckBox15
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Checked = True
        Me.CheckBox15.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox15.Location = New System.Drawing.Point(36, 149)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(85, 17)
        Me.CheckBox15.TabIndex = 9
        Me.CheckBox15.Text = "Belastungen"
        Me.CheckBox15.UseVisualStyleBackColor = True
        'CheckBox14
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Checked = True
        Me.CheckBox14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox14.Location = New System.Drawing.Point(36, 107)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(117, 17)
        Me.CheckBox14.TabIndex = 8
        Me.CheckBox14.Text = "Randbedingungen "
        Me.CheckBox14.UseVisualStyleBackColor = True
        'CheckBox13
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Checked = True
        Me.CheckBox13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox13.Location = New System.Drawing.Point(36, 300)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(161, 17)
        Me.CheckBox13.TabIndex = 7
        Me.CheckBox13.Text = "Elementgruppennumerierung"
        Me.CheckBox13.UseVisualStyleBackColor = True
        'CheckBox12
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Checked = True
        Me.CheckBox12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox12.Location = New System.Drawing.Point(36, 262)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(122, 17)
        Me.CheckBox12.TabIndex = 6
        Me.CheckBox12.Text = "Elementnumerierung"
        Me.CheckBox12.UseVisualStyleBackColor = True
        'CheckBox11
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Checked = True
        Me.CheckBox11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox11.Location = New System.Drawing.Point(36, 227)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(121, 17)
        Me.CheckBox11.TabIndex = 5
        Me.CheckBox11.Text = "Knotennumerierung "
        Me.CheckBox11.UseVisualStyleBackColor = True
        'CheckBox5
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(421, 178)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(177, 17)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.Text = "Verformungen mit Knotenwerten"
        Me.CheckBox5.UseVisualStyleBackColor = True
        'CheckBox4
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.Location = New System.Drawing.Point(422, 30)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(126, 17)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "Spannungsverteilung"
        Me.CheckBox4.UseVisualStyleBackColor = True
        'CheckBox3
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(422, 68)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(204, 17)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "Knotenspannungen mit Knotenwerten"
        Me.CheckBox3.UseVisualStyleBackColor = True
        'CheckBox2
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(422, 107)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(131, 17)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "Verformungsverteilung"
        Me.CheckBox2.UseVisualStyleBackColor = True
        'CheckBox1
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(36, 30)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(73, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "FEM-Netz"
        Me.CheckBox1.UseVisualStyleBackColor = True
        'TabPage5
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.Label8)
        Me.TabPage5.Controls.Add(Me.ProgressBar2)
        Me.TabPage5.Controls.Add(Me.Button21)
        Me.TabPage5.Controls.Add(Me.Button19)
        Me.TabPage5.Controls.Add(Me.Button16)
        Me.TabPage5.Controls.Add(Me.Button13)
        Me.TabPage5.Controls.Add(Me.TextBox15)
        Me.TabPage5.Controls.Add(Me.TextBox16)
        Me.TabPage5.Controls.Add(Me.TextBox17)
        Me.TabPage5.Controls.Add(Me.Label55)
        Me.TabPage5.Controls.Add(Me.Label56)
        Me.TabPage5.Controls.Add(Me.Label57)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(740, 585)
        Me.TabPage5.TabIndex = 7
        Me.TabPage5.Text = "MEANS-DXF"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(231, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(295, 13)
        Me.Label8.TabIndex = 147
        Me.Label8.Text = "DXF-Postprocessing aus FEM-System MEANS V11 erzeugen"
        'ProgressBar2
        Me.ProgressBar2.Location = New System.Drawing.Point(213, 261)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(334, 21)
        Me.ProgressBar2.Step = 1
        Me.ProgressBar2.TabIndex = 146
        Me.ProgressBar2.Visible = False
        'Button21
        Me.Button21.Location = New System.Drawing.Point(581, 166)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(119, 21)
        Me.Button21.TabIndex = 126
        Me.Button21.Text = "Einstellungen"
        Me.Button21.UseVisualStyleBackColor = True
        'Button19
        Me.Button19.Location = New System.Drawing.Point(213, 301)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(336, 28)
        Me.Button19.TabIndex = 125
        Me.Button19.Text = "Schritt 2: DXF mit CAD starten"
        Me.Button19.UseVisualStyleBackColor = True
        'Button16
        Me.Button16.Location = New System.Drawing.Point(581, 85)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(119, 21)
        Me.Button16.TabIndex = 124
        Me.Button16.Text = "FEM-Datei suchen"
        Me.Button16.UseVisualStyleBackColor = True
        'Button13
        Me.Button13.Location = New System.Drawing.Point(212, 226)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(335, 29)
        Me.Button13.TabIndex = 123
        Me.Button13.Text = "Schritt 1: DXF-Datei erzeugen"
        Me.Button13.UseVisualStyleBackColor = True
        'TextBox15
        Me.TextBox15.AcceptsReturn = True
        Me.TextBox15.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox15.Location = New System.Drawing.Point(211, 84)
        Me.TextBox15.MaxLength = 0
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox15.Size = New System.Drawing.Size(335, 20)
        Me.TextBox15.TabIndex = 119
        'TextBox16
        Me.TextBox16.AcceptsReturn = True
        Me.TextBox16.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox16.Location = New System.Drawing.Point(211, 125)
        Me.TextBox16.MaxLength = 0
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox16.Size = New System.Drawing.Size(335, 20)
        Me.TextBox16.TabIndex = 118
        'TextBox17
        Me.TextBox17.AcceptsReturn = True
        Me.TextBox17.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox17.Location = New System.Drawing.Point(211, 166)
        Me.TextBox17.MaxLength = 0
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox17.Size = New System.Drawing.Size(335, 20)
        Me.TextBox17.TabIndex = 117
        'Label55
        Me.Label55.BackColor = System.Drawing.SystemColors.Control
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(58, 85)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(101, 18)
        Me.Label55.TabIndex = 122
        Me.Label55.Text = "FEM-Strukturdatei:"
        'Label56
        Me.Label56.BackColor = System.Drawing.SystemColors.Control
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(59, 128)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(101, 18)
        Me.Label56.TabIndex = 121
        Me.Label56.Text = "STA-Ergebnisdatei:"
        'Label57
        Me.Label57.BackColor = System.Drawing.SystemColors.Control
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(59, 169)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(115, 18)
        Me.Label57.TabIndex = 120
        Me.Label57.Text = "DXF-Ausgabedatei:"
        'TabPage2
        Me.TabPage2.Controls.Add(Me.Button33)
        Me.TabPage2.Controls.Add(Me.Button32)
        Me.TabPage2.Controls.Add(Me.Button31)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(740, 585)
        Me.TabPage2.TabIndex = 8
        Me.TabPage2.Text = "Tutorials & Videos"
        Me.TabPage2.UseVisualStyleBackColor = True
        'Button33
        Me.Button33.Location = New System.Drawing.Point(235, 195)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(219, 28)
        Me.Button33.TabIndex = 2
        Me.Button33.Text = "Video CARPORT"
        Me.Button33.UseVisualStyleBackColor = True
        'Button32
        Me.Button32.Location = New System.Drawing.Point(235, 131)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(219, 28)
        Me.Button32.TabIndex = 1
        Me.Button32.Text = "Handbook"
        Me.Button32.UseVisualStyleBackColor = True
        'Button31
        Me.Button31.Location = New System.Drawing.Point(235, 70)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(219, 28)
        Me.Button31.TabIndex = 0
        Me.Button31.Text = "Website www.femtool.example"
        Me.Button31.UseVisualStyleBackColor = True
        'TabPage6
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(740, 585)
        Me.TabPage6.TabIndex = 9
        Me.TabPage6.Text = "Deutsch"
        Me.TabPage6.UseVisualStyleBackColor = True
        'TabPage7
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(740, 585)
        Me.TabPage7.TabIndex = 10
        Me.TabPage7.Text = "English"
        Me.TabPage7.UseVisualStyleBackColor = True
        'ComboBox3
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"FEM mit MEANS starten", "FEM mit Text-Editor starten", "STA mit Text-Editor starten"})
        Me.ComboBox3.Location = New System.Drawing.Point(801, 251)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(137, 21)
        Me.ComboBox3.TabIndex = 139
        Me.ComboBox3.Text = "FEM mit MEANS starten"
        'ComboBox2
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"DXF mit CAD starten", "DXF mit Text-Editor starten"})
        Me.ComboBox2.Location = New System.Drawing.Point(801, 192)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(137, 21)
        Me.ComboBox2.TabIndex = 138
        Me.ComboBox2.Text = "DXF mit CAD starten"
        'ComboBox1
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"DXF mit CAD starten", "DXF mit Text-Editor starten"})
        Me.ComboBox1.Location = New System.Drawing.Point(814, 349)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(137, 21)
        Me.ComboBox1.TabIndex = 137
        Me.ComboBox1.Tag = "1"
        Me.ComboBox1.Text = "DXF mit CAD starten"
        'Button14
        Me.Button14.Location = New System.Drawing.Point(814, 132)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(137, 20)
        Me.Button14.TabIndex = 131
        Me.Button14.Text = "MEANS-Pfad suchen"
        Me.Button14.UseVisualStyleBackColor = True
        'OpenFileDialog1
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        'Form3
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 598)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Button14)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DXFFEM V2.1"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
End Class
