Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Btn_WochenChart_Textformat As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents Tab_2_Button5 As System.Windows.Forms.Button
    Friend WithEvents TimNewsticker As System.Windows.Forms.Timer
    Friend WithEvents PictureBoxNewsticker As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TP_Menü_1 = New System.Windows.Forms.TabPage
        Me.Tab_1_Button1 = New System.Windows.Forms.Button
        Me.Tab_1_Button2 = New System.Windows.Forms.Button
        Me.Tab_1_Button3 = New System.Windows.Forms.Button
        Me.TP_Menü_2 = New System.Windows.Forms.TabPage
        Me.Tab_2_Button1 = New System.Windows.Forms.Button
        Me.Tab_2_Button2 = New System.Windows.Forms.Button
        Me.Tab_2_Button3 = New System.Windows.Forms.Button
        Me.Tab_2_Button4 = New System.Windows.Forms.Button
        Me.Tab_2_Button5 = New System.Windows.Forms.Button
        Me.TP_Menü_3 = New System.Windows.Forms.TabPage
        Me.Tab_3_Button1 = New System.Windows.Forms.Button
        Me.Tab_3_Button2 = New System.Windows.Forms.Button
        Me.Tab_3_Button3 = New System.Windows.Forms.Button
        Me.Tab_3_Button4 = New System.Windows.Forms.Button
        Me.TP_Menü_4 = New System.Windows.Forms.TabPage
        Me.Tab_4_Button1 = New System.Windows.Forms.Button
        Me.Tab_4_Button2 = New System.Windows.Forms.Button
        Me.Tab_4_Button3 = New System.Windows.Forms.Button
        Me.Tab_4_Button4 = New System.Windows.Forms.Button
        Me.TP_Menü_5 = New System.Windows.Forms.TabPage
        Me.Tab_5_Button1 = New System.Windows.Forms.Button
        Me.Tab_5_Button2 = New System.Windows.Forms.Button
        Me.Tab_5_Button3 = New System.Windows.Forms.Button
        Me.Tab_5_Button4 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.TP_Menü_6 = New System.Windows.Forms.TabPage
        Me.Tab_6_Button5 = New System.Windows.Forms.Button
        Me.Tab_6_Button4 = New System.Windows.Forms.Button
        Me.Tab_6_Button3 = New System.Windows.Forms.Button
        Me.Tab_6_Button2 = New System.Windows.Forms.Button
        Me.Tab_6_Button1 = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TP_Daten_1 = New System.Windows.Forms.TabPage
        Me.Panel_HBA1C_Info = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel_Fructosamin_Info = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel_Cholesterin_Info = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel_Eiweiß_im_Urin_Info = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel_Augenhintergrund_Info = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel_Blutdruck_Info = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel25 = New System.Windows.Forms.Panel
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PicBox_Emotions = New System.Windows.Forms.PictureBox
        Me.lblBMI_Erklärung = New System.Windows.Forms.Label
        Me.Panel28 = New System.Windows.Forms.Panel
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.TP_Daten_2 = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.btn_letzter = New System.Windows.Forms.Button
        Me.btn_Blutzucker = New System.Windows.Forms.Button
        Me.btn_Insulin = New System.Windows.Forms.Button
        Me.btn_Blutzucker_Insulin = New System.Windows.Forms.Button
        Me.Chart1 = New SoftwareFX.ChartFX.Lite.Chart
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label23 = New System.Windows.Forms.Label
        Me.Btn_TagesChart_ausdrucken = New System.Windows.Forms.Button
        Me.btn_Tabellenformat = New System.Windows.Forms.Button
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.Label16 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.TP_Daten_3 = New System.Windows.Forms.TabPage
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnWoche_Zeit_alles = New System.Windows.Forms.Button
        Me.btnWoche_Zeit_00_07 = New System.Windows.Forms.Button
        Me.btnWoche_Zeit_07_12 = New System.Windows.Forms.Button
        Me.btnWoche_Zeit_12_16 = New System.Windows.Forms.Button
        Me.btnWoche_Zeit_16_20 = New System.Windows.Forms.Button
        Me.btnWoche_Zeit_20_00 = New System.Windows.Forms.Button
        Me.CmbWochenauswahl = New System.Windows.Forms.ComboBox
        Me.Chart2 = New SoftwareFX.ChartFX.Lite.Chart
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Btn_WochenChart_ausdrucken = New System.Windows.Forms.Button
        Me.Btn_WochenChart_Textformat = New System.Windows.Forms.Button
        Me.TP_Daten_4 = New System.Windows.Forms.TabPage
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnZielwert_alles = New System.Windows.Forms.Button
        Me.btnZielwert_unten = New System.Windows.Forms.Button
        Me.btnZielwert_mitte = New System.Windows.Forms.Button
        Me.btnZielwert_oben = New System.Windows.Forms.Button
        Me.CmbMonatsauswahl = New System.Windows.Forms.ComboBox
        Me.Chart3 = New SoftwareFX.ChartFX.Lite.Chart
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Btn_MonatsChart_ausdrucken = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.TP_Daten_5 = New System.Windows.Forms.TabPage
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.CmbGesamtauswahl = New System.Windows.Forms.ComboBox
        Me.Chart4 = New SoftwareFX.ChartFX.Lite.Chart
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Btn_GesamtChart_ausdrucken = New System.Windows.Forms.Button
        Me.Panel24 = New System.Windows.Forms.Panel
        Me.Label26 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.TP_Daten_6 = New System.Windows.Forms.TabPage
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.Chart_Körpergewicht = New SoftwareFX.ChartFX.Lite.Chart
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.Label18 = New System.Windows.Forms.Label
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.Chart_Blutdruck = New SoftwareFX.ChartFX.Lite.Chart
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.Chart_Cholesterin = New SoftwareFX.ChartFX.Lite.Chart
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.Chart_LDL_HDL = New SoftwareFX.ChartFX.Lite.Chart
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.Label21 = New System.Windows.Forms.Label
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.Chart_Triglyceride = New SoftwareFX.ChartFX.Lite.Chart
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.Label22 = New System.Windows.Forms.Label
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Chart_Kreatinin = New SoftwareFX.ChartFX.Lite.Chart
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.Chart_HBA1C = New SoftwareFX.ChartFX.Lite.Chart
        Me.Panel23 = New System.Windows.Forms.Panel
        Me.Label25 = New System.Windows.Forms.Label
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.Chart_Fructosamin = New SoftwareFX.ChartFX.Lite.Chart
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBoxNewsticker = New System.Windows.Forms.PictureBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TimNewsticker = New System.Windows.Forms.Timer(Me.components)
        Me.TimerStartFrame = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTerminüberwachung = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl2.SuspendLayout()
        Me.TP_Menü_1.SuspendLayout()
        Me.TP_Menü_2.SuspendLayout()
        Me.TP_Menü_3.SuspendLayout()
        Me.TP_Menü_4.SuspendLayout()
        Me.TP_Menü_5.SuspendLayout()
        Me.TP_Menü_6.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TP_Daten_1.SuspendLayout()
        Me.TP_Daten_2.SuspendLayout()
        Me.TP_Daten_3.SuspendLayout()
        Me.TP_Daten_4.SuspendLayout()
        Me.TP_Daten_5.SuspendLayout()
        Me.TP_Daten_6.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList1.Images.AddStrip(New System.Drawing.Bitmap(32 * 21, 32))
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList2.Images.AddStrip(New System.Drawing.Bitmap(32 * 4, 32))
        '
        'ImageList3
        '
        Me.ImageList3.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList3.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList3.Images.AddStrip(New System.Drawing.Bitmap(16 * 6, 16))
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "Diabetes-Tagebuch"
        '
        'TimNewsticker
        '
        Me.TimNewsticker.Interval = 40
        '
        'TimerStartFrame
        '
        Me.TimerStartFrame.Interval = 50
        '
        'TimerTerminüberwachung
        '
        Me.TimerTerminüberwachung.Interval = 60000
        '
        'PictureBox21
        '
        Me.PictureBox21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox21.Location = New System.Drawing.Point(984, 8)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(24, 24)
        Me.ToolTip1.SetToolTip(Me.PictureBox21, "Schnelle Hilfe")
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(8, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Location = New System.Drawing.Point(48, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(240, 32)
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TP_Menü_1)
        Me.TabControl2.Controls.Add(Me.TP_Menü_2)
        Me.TabControl2.Controls.Add(Me.TP_Menü_3)
        Me.TabControl2.Controls.Add(Me.TP_Menü_4)
        Me.TabControl2.Controls.Add(Me.TP_Menü_5)
        Me.TabControl2.Controls.Add(Me.TP_Menü_6)
        Me.TabControl2.ImageList = Me.ImageList3
        Me.TabControl2.Location = New System.Drawing.Point(0, 40)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Size = New System.Drawing.Size(1016, 100)
        Me.TabControl2.TabIndex = 3
        '
        'TP_Menü_1
        '
        Me.TP_Menü_1.BackColor = System.Drawing.Color.Black
        Me.TP_Menü_1.Controls.Add(Me.Tab_1_Button1)
        Me.TP_Menü_1.Controls.Add(Me.Tab_1_Button2)
        Me.TP_Menü_1.Controls.Add(Me.Tab_1_Button3)
        Me.TP_Menü_1.ImageIndex = 0
        Me.TP_Menü_1.Name = "TP_Menü_1"
        Me.TP_Menü_1.TabIndex = 0
        Me.TP_Menü_1.Text = "Tagebuch"
        '
        'Tab_1_Button1
        '
        Me.Tab_1_Button1.BackColor = System.Drawing.Color.White
        Me.Tab_1_Button1.ImageIndex = 0
        Me.Tab_1_Button1.ImageList = Me.ImageList1
        Me.Tab_1_Button1.Location = New System.Drawing.Point(8, 4)
        Me.Tab_1_Button1.Name = "Tab_1_Button1"
        Me.Tab_1_Button1.Size = New System.Drawing.Size(140, 66)
        Me.Tab_1_Button1.TabIndex = 0
        Me.Tab_1_Button1.Text = "Blutzucker hinzufügen"
        Me.Tab_1_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_1_Button2
        '
        Me.Tab_1_Button2.BackColor = System.Drawing.Color.White
        Me.Tab_1_Button2.ImageIndex = 1
        Me.Tab_1_Button2.ImageList = Me.ImageList1
        Me.Tab_1_Button2.Location = New System.Drawing.Point(156, 4)
        Me.Tab_1_Button2.Name = "Tab_1_Button2"
        Me.Tab_1_Button2.Size = New System.Drawing.Size(140, 66)
        Me.Tab_1_Button2.TabIndex = 1
        Me.Tab_1_Button2.Text = "Laborwerte hinzufügen"
        Me.Tab_1_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_1_Button3
        '
        Me.Tab_1_Button3.BackColor = System.Drawing.Color.White
        Me.Tab_1_Button3.ImageIndex = 2
        Me.Tab_1_Button3.ImageList = Me.ImageList1
        Me.Tab_1_Button3.Location = New System.Drawing.Point(304, 4)
        Me.Tab_1_Button3.Name = "Tab_1_Button3"
        Me.Tab_1_Button3.Size = New System.Drawing.Size(140, 66)
        Me.Tab_1_Button3.TabIndex = 2
        Me.Tab_1_Button3.Text = "Sonstiges hinzufügen"
        Me.Tab_1_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TP_Menü_2
        '
        Me.TP_Menü_2.BackColor = System.Drawing.Color.Black
        Me.TP_Menü_2.Controls.Add(Me.Tab_2_Button1)
        Me.TP_Menü_2.Controls.Add(Me.Tab_2_Button2)
        Me.TP_Menü_2.Controls.Add(Me.Tab_2_Button3)
        Me.TP_Menü_2.Controls.Add(Me.Tab_2_Button4)
        Me.TP_Menü_2.Controls.Add(Me.Tab_2_Button5)
        Me.TP_Menü_2.ImageIndex = 1
        Me.TP_Menü_2.Name = "TP_Menü_2"
        Me.TP_Menü_2.TabIndex = 1
        Me.TP_Menü_2.Text = "Datenaustausch"
        '
        'Tab_2_Button1
        '
        Me.Tab_2_Button1.BackColor = System.Drawing.Color.White
        Me.Tab_2_Button1.ImageIndex = 3
        Me.Tab_2_Button1.ImageList = Me.ImageList1
        Me.Tab_2_Button1.Location = New System.Drawing.Point(8, 4)
        Me.Tab_2_Button1.Name = "Tab_2_Button1"
        Me.Tab_2_Button1.Size = New System.Drawing.Size(140, 66)
        Me.Tab_2_Button1.TabIndex = 0
        Me.Tab_2_Button1.Text = "Messwerte importieren"
        Me.Tab_2_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_2_Button2
        '
        Me.Tab_2_Button2.BackColor = System.Drawing.Color.White
        Me.Tab_2_Button2.ImageIndex = 4
        Me.Tab_2_Button2.ImageList = Me.ImageList1
        Me.Tab_2_Button2.Location = New System.Drawing.Point(156, 4)
        Me.Tab_2_Button2.Name = "Tab_2_Button2"
        Me.Tab_2_Button2.Size = New System.Drawing.Size(140, 66)
        Me.Tab_2_Button2.TabIndex = 1
        Me.Tab_2_Button2.Text = "Datenimport"
        Me.Tab_2_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_2_Button3
        '
        Me.Tab_2_Button3.BackColor = System.Drawing.Color.White
        Me.Tab_2_Button3.ImageIndex = 5
        Me.Tab_2_Button3.ImageList = Me.ImageList1
        Me.Tab_2_Button3.Location = New System.Drawing.Point(304, 4)
        Me.Tab_2_Button3.Name = "Tab_2_Button3"
        Me.Tab_2_Button3.Size = New System.Drawing.Size(140, 66)
        Me.Tab_2_Button3.TabIndex = 2
        Me.Tab_2_Button3.Text = "Datenexport"
        Me.Tab_2_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_2_Button4
        '
        Me.Tab_2_Button4.BackColor = System.Drawing.Color.White
        Me.Tab_2_Button4.ImageIndex = 6
        Me.Tab_2_Button4.ImageList = Me.ImageList1
        Me.Tab_2_Button4.Location = New System.Drawing.Point(452, 4)
        Me.Tab_2_Button4.Name = "Tab_2_Button4"
        Me.Tab_2_Button4.Size = New System.Drawing.Size(140, 66)
        Me.Tab_2_Button4.TabIndex = 3
        Me.Tab_2_Button4.Text = "CSV Import"
        Me.Tab_2_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_2_Button5
        '
        Me.Tab_2_Button5.BackColor = System.Drawing.Color.White
        Me.Tab_2_Button5.ImageIndex = 7
        Me.Tab_2_Button5.ImageList = Me.ImageList1
        Me.Tab_2_Button5.Location = New System.Drawing.Point(600, 4)
        Me.Tab_2_Button5.Name = "Tab_2_Button5"
        Me.Tab_2_Button5.Size = New System.Drawing.Size(140, 66)
        Me.Tab_2_Button5.TabIndex = 4
        Me.Tab_2_Button5.Text = "CSV Export"
        Me.Tab_2_Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TP_Menü_3
        '
        Me.TP_Menü_3.BackColor = System.Drawing.Color.Black
        Me.TP_Menü_3.Controls.Add(Me.Tab_3_Button1)
        Me.TP_Menü_3.Controls.Add(Me.Tab_3_Button2)
        Me.TP_Menü_3.Controls.Add(Me.Tab_3_Button3)
        Me.TP_Menü_3.Controls.Add(Me.Tab_3_Button4)
        Me.TP_Menü_3.ImageIndex = 2
        Me.TP_Menü_3.Name = "TP_Menü_3"
        Me.TP_Menü_3.TabIndex = 2
        Me.TP_Menü_3.Text = "Benutzer"
        '
        'Tab_3_Button1
        '
        Me.Tab_3_Button1.BackColor = System.Drawing.Color.White
        Me.Tab_3_Button1.ImageIndex = 8
        Me.Tab_3_Button1.ImageList = Me.ImageList1
        Me.Tab_3_Button1.Location = New System.Drawing.Point(8, 4)
        Me.Tab_3_Button1.Name = "Tab_3_Button1"
        Me.Tab_3_Button1.Size = New System.Drawing.Size(140, 66)
        Me.Tab_3_Button1.TabIndex = 0
        Me.Tab_3_Button1.Text = "Benutzer wechseln"
        Me.Tab_3_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_3_Button2
        '
        Me.Tab_3_Button2.BackColor = System.Drawing.Color.White
        Me.Tab_3_Button2.ImageIndex = 9
        Me.Tab_3_Button2.ImageList = Me.ImageList1
        Me.Tab_3_Button2.Location = New System.Drawing.Point(156, 4)
        Me.Tab_3_Button2.Name = "Tab_3_Button2"
        Me.Tab_3_Button2.Size = New System.Drawing.Size(140, 66)
        Me.Tab_3_Button2.TabIndex = 1
        Me.Tab_3_Button2.Text = "Benutzer hinzufügen"
        Me.Tab_3_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_3_Button3
        '
        Me.Tab_3_Button3.BackColor = System.Drawing.Color.White
        Me.Tab_3_Button3.ImageIndex = 10
        Me.Tab_3_Button3.ImageList = Me.ImageList1
        Me.Tab_3_Button3.Location = New System.Drawing.Point(304, 4)
        Me.Tab_3_Button3.Name = "Tab_3_Button3"
        Me.Tab_3_Button3.Size = New System.Drawing.Size(140, 66)
        Me.Tab_3_Button3.TabIndex = 2
        Me.Tab_3_Button3.Text = "Benutzer bearbeiten"
        Me.Tab_3_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_3_Button4
        '
        Me.Tab_3_Button4.BackColor = System.Drawing.Color.White
        Me.Tab_3_Button4.ImageIndex = 11
        Me.Tab_3_Button4.ImageList = Me.ImageList1
        Me.Tab_3_Button4.Location = New System.Drawing.Point(452, 4)
        Me.Tab_3_Button4.Name = "Tab_3_Button4"
        Me.Tab_3_Button4.Size = New System.Drawing.Size(140, 66)
        Me.Tab_3_Button4.TabIndex = 3
        Me.Tab_3_Button4.Text = "Benutzer entfernen"
        Me.Tab_3_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TP_Menü_4
        '
        Me.TP_Menü_4.BackColor = System.Drawing.Color.Black
        Me.TP_Menü_4.Controls.Add(Me.Tab_4_Button1)
        Me.TP_Menü_4.Controls.Add(Me.Tab_4_Button2)
        Me.TP_Menü_4.Controls.Add(Me.Tab_4_Button3)
        Me.TP_Menü_4.Controls.Add(Me.Tab_4_Button4)
        Me.TP_Menü_4.ImageIndex = 3
        Me.TP_Menü_4.Name = "TP_Menü_4"
        Me.TP_Menü_4.TabIndex = 3
        Me.TP_Menü_4.Text = "Arzt"
        '
        'Tab_4_Button1
        '
        Me.Tab_4_Button1.BackColor = System.Drawing.Color.White
        Me.Tab_4_Button1.ImageIndex = 12
        Me.Tab_4_Button1.ImageList = Me.ImageList1
        Me.Tab_4_Button1.Location = New System.Drawing.Point(8, 4)
        Me.Tab_4_Button1.Name = "Tab_4_Button1"
        Me.Tab_4_Button1.Size = New System.Drawing.Size(140, 66)
        Me.Tab_4_Button1.TabIndex = 0
        Me.Tab_4_Button1.Text = "Arzttermin hinzufügen"
        Me.Tab_4_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_4_Button2
        '
        Me.Tab_4_Button2.BackColor = System.Drawing.Color.White
        Me.Tab_4_Button2.ImageIndex = 13
        Me.Tab_4_Button2.ImageList = Me.ImageList1
        Me.Tab_4_Button2.Location = New System.Drawing.Point(156, 4)
        Me.Tab_4_Button2.Name = "Tab_4_Button2"
        Me.Tab_4_Button2.Size = New System.Drawing.Size(140, 66)
        Me.Tab_4_Button2.TabIndex = 1
        Me.Tab_4_Button2.Text = "Arzttermine anzeigen"
        Me.Tab_4_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_4_Button3
        '
        Me.Tab_4_Button3.BackColor = System.Drawing.Color.White
        Me.Tab_4_Button3.ImageIndex = 14
        Me.Tab_4_Button3.ImageList = Me.ImageList1
        Me.Tab_4_Button3.Location = New System.Drawing.Point(304, 4)
        Me.Tab_4_Button3.Name = "Tab_4_Button3"
        Me.Tab_4_Button3.Size = New System.Drawing.Size(140, 66)
        Me.Tab_4_Button3.TabIndex = 2
        Me.Tab_4_Button3.Text = "Arztbericht erstellen"
        Me.Tab_4_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_4_Button4
        '
        Me.Tab_4_Button4.BackColor = System.Drawing.Color.White
        Me.Tab_4_Button4.ImageIndex = 15
        Me.Tab_4_Button4.ImageList = Me.ImageList1
        Me.Tab_4_Button4.Location = New System.Drawing.Point(452, 4)
        Me.Tab_4_Button4.Name = "Tab_4_Button4"
        Me.Tab_4_Button4.Size = New System.Drawing.Size(140, 66)
        Me.Tab_4_Button4.TabIndex = 3
        Me.Tab_4_Button4.Text = "E-Mail erstellen"
        Me.Tab_4_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TP_Menü_5
        '
        Me.TP_Menü_5.BackColor = System.Drawing.Color.Black
        Me.TP_Menü_5.Controls.Add(Me.Tab_5_Button1)
        Me.TP_Menü_5.Controls.Add(Me.Tab_5_Button2)
        Me.TP_Menü_5.Controls.Add(Me.Tab_5_Button3)
        Me.TP_Menü_5.Controls.Add(Me.Tab_5_Button4)
        Me.TP_Menü_5.Controls.Add(Me.Button6)
        Me.TP_Menü_5.ImageIndex = 4
        Me.TP_Menü_5.Name = "TP_Menü_5"
        Me.TP_Menü_5.TabIndex = 4
        Me.TP_Menü_5.Text = "Extras"
        '
        'Tab_5_Button1
        '
        Me.Tab_5_Button1.BackColor = System.Drawing.Color.White
        Me.Tab_5_Button1.ImageIndex = 16
        Me.Tab_5_Button1.ImageList = Me.ImageList1
        Me.Tab_5_Button1.Location = New System.Drawing.Point(8, 4)
        Me.Tab_5_Button1.Name = "Tab_5_Button1"
        Me.Tab_5_Button1.Size = New System.Drawing.Size(140, 66)
        Me.Tab_5_Button1.TabIndex = 0
        Me.Tab_5_Button1.Text = "Optionen/Einstellungen"
        Me.Tab_5_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_5_Button2
        '
        Me.Tab_5_Button2.BackColor = System.Drawing.Color.White
        Me.Tab_5_Button2.ImageIndex = 17
        Me.Tab_5_Button2.ImageList = Me.ImageList1
        Me.Tab_5_Button2.Location = New System.Drawing.Point(156, 4)
        Me.Tab_5_Button2.Name = "Tab_5_Button2"
        Me.Tab_5_Button2.Size = New System.Drawing.Size(140, 66)
        Me.Tab_5_Button2.TabIndex = 1
        Me.Tab_5_Button2.Text = "BE-Tabelle/Berechnung"
        Me.Tab_5_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_5_Button3
        '
        Me.Tab_5_Button3.BackColor = System.Drawing.Color.White
        Me.Tab_5_Button3.ImageIndex = 18
        Me.Tab_5_Button3.ImageList = Me.ImageList1
        Me.Tab_5_Button3.Location = New System.Drawing.Point(304, 4)
        Me.Tab_5_Button3.Name = "Tab_5_Button3"
        Me.Tab_5_Button3.Size = New System.Drawing.Size(140, 66)
        Me.Tab_5_Button3.TabIndex = 2
        Me.Tab_5_Button3.Text = "Hilfe"
        Me.Tab_5_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_5_Button4
        '
        Me.Tab_5_Button4.BackColor = System.Drawing.Color.White
        Me.Tab_5_Button4.ImageIndex = 19
        Me.Tab_5_Button4.ImageList = Me.ImageList1
        Me.Tab_5_Button4.Location = New System.Drawing.Point(452, 4)
        Me.Tab_5_Button4.Name = "Tab_5_Button4"
        Me.Tab_5_Button4.Size = New System.Drawing.Size(140, 66)
        Me.Tab_5_Button4.TabIndex = 3
        Me.Tab_5_Button4.Text = "Info"
        Me.Tab_5_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.White
        Me.Button6.ImageIndex = 20
        Me.Button6.ImageList = Me.ImageList1
        Me.Button6.Location = New System.Drawing.Point(600, 4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(140, 66)
        Me.Button6.TabIndex = 4
        Me.Button6.Text = "Beenden"
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TP_Menü_6
        '
        Me.TP_Menü_6.BackColor = System.Drawing.Color.Black
        Me.TP_Menü_6.Controls.Add(Me.Tab_6_Button5)
        Me.TP_Menü_6.Controls.Add(Me.Tab_6_Button4)
        Me.TP_Menü_6.Controls.Add(Me.Tab_6_Button3)
        Me.TP_Menü_6.Controls.Add(Me.Tab_6_Button2)
        Me.TP_Menü_6.Controls.Add(Me.Tab_6_Button1)
        Me.TP_Menü_6.ImageIndex = 5
        Me.TP_Menü_6.Name = "TP_Menü_6"
        Me.TP_Menü_6.TabIndex = 5
        Me.TP_Menü_6.Text = "Favoriten"
        '
        'Tab_6_Button5
        '
        Me.Tab_6_Button5.BackColor = System.Drawing.Color.White
        Me.Tab_6_Button5.Location = New System.Drawing.Point(600, 4)
        Me.Tab_6_Button5.Name = "Tab_6_Button5"
        Me.Tab_6_Button5.Size = New System.Drawing.Size(140, 66)
        Me.Tab_6_Button5.TabIndex = 0
        Me.Tab_6_Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tab_6_Button5.Visible = False
        '
        'Tab_6_Button4
        '
        Me.Tab_6_Button4.BackColor = System.Drawing.Color.White
        Me.Tab_6_Button4.Location = New System.Drawing.Point(452, 4)
        Me.Tab_6_Button4.Name = "Tab_6_Button4"
        Me.Tab_6_Button4.Size = New System.Drawing.Size(140, 66)
        Me.Tab_6_Button4.TabIndex = 1
        Me.Tab_6_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tab_6_Button4.Visible = False
        '
        'Tab_6_Button3
        '
        Me.Tab_6_Button3.BackColor = System.Drawing.Color.White
        Me.Tab_6_Button3.Location = New System.Drawing.Point(304, 4)
        Me.Tab_6_Button3.Name = "Tab_6_Button3"
        Me.Tab_6_Button3.Size = New System.Drawing.Size(140, 66)
        Me.Tab_6_Button3.TabIndex = 2
        Me.Tab_6_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tab_6_Button3.Visible = False
        '
        'Tab_6_Button2
        '
        Me.Tab_6_Button2.BackColor = System.Drawing.Color.White
        Me.Tab_6_Button2.Location = New System.Drawing.Point(156, 4)
        Me.Tab_6_Button2.Name = "Tab_6_Button2"
        Me.Tab_6_Button2.Size = New System.Drawing.Size(140, 66)
        Me.Tab_6_Button2.TabIndex = 3
        Me.Tab_6_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tab_6_Button2.Visible = False
        '
        'Tab_6_Button1
        '
        Me.Tab_6_Button1.BackColor = System.Drawing.Color.White
        Me.Tab_6_Button1.Location = New System.Drawing.Point(8, 4)
        Me.Tab_6_Button1.Name = "Tab_6_Button1"
        Me.Tab_6_Button1.Size = New System.Drawing.Size(140, 66)
        Me.Tab_6_Button1.TabIndex = 4
        Me.Tab_6_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tab_6_Button1.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TP_Daten_1)
        Me.TabControl1.Controls.Add(Me.TP_Daten_2)
        Me.TabControl1.Controls.Add(Me.TP_Daten_3)
        Me.TabControl1.Controls.Add(Me.TP_Daten_4)
        Me.TabControl1.Controls.Add(Me.TP_Daten_5)
        Me.TabControl1.Controls.Add(Me.TP_Daten_6)
        Me.TabControl1.Location = New System.Drawing.Point(0, 142)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(1016, 528)
        Me.TabControl1.TabIndex = 4
        '
        'TP_Daten_1
        '
        Me.TP_Daten_1.BackColor = System.Drawing.Color.Gainsboro
        Me.TP_Daten_1.Controls.Add(Me.Panel_HBA1C_Info)
        Me.TP_Daten_1.Controls.Add(Me.Panel_Fructosamin_Info)
        Me.TP_Daten_1.Controls.Add(Me.Panel_Cholesterin_Info)
        Me.TP_Daten_1.Controls.Add(Me.Panel_Eiweiß_im_Urin_Info)
        Me.TP_Daten_1.Controls.Add(Me.Panel_Augenhintergrund_Info)
        Me.TP_Daten_1.Controls.Add(Me.Panel_Blutdruck_Info)
        Me.TP_Daten_1.Controls.Add(Me.Panel25)
        Me.TP_Daten_1.Controls.Add(Me.Panel28)
        Me.TP_Daten_1.Controls.Add(Me.Panel16)
        Me.TP_Daten_1.Controls.Add(Me.Panel14)
        Me.TP_Daten_1.Controls.Add(Me.Panel1)
        Me.TP_Daten_1.Controls.Add(Me.Panel2)
        Me.TP_Daten_1.Controls.Add(Me.Panel3)
        Me.TP_Daten_1.Controls.Add(Me.Panel4)
        Me.TP_Daten_1.Controls.Add(Me.Button4)
        Me.TP_Daten_1.Controls.Add(Me.Button5)
        Me.TP_Daten_1.Name = "TP_Daten_1"
        Me.TP_Daten_1.TabIndex = 0
        Me.TP_Daten_1.Text = "Übersicht"
        '
        'Panel_HBA1C_Info
        '
        Me.Panel_HBA1C_Info.BackColor = System.Drawing.Color.LightYellow
        Me.Panel_HBA1C_Info.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_HBA1C_Info.Controls.Add(Me.Label8)
        Me.Panel_HBA1C_Info.Location = New System.Drawing.Point(408, 292)
        Me.Panel_HBA1C_Info.Name = "Panel_HBA1C_Info"
        Me.Panel_HBA1C_Info.Size = New System.Drawing.Size(448, 200)
        Me.Panel_HBA1C_Info.TabIndex = 0
        Me.Panel_HBA1C_Info.Visible = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(430, 80)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "HbA1c (Langzeitblutzucker): zeigt den mittleren Blutzucker der letzten 8 bis 12 Wochen. Der Zielwert wird mit dem Arzt vereinbart."
        '
        'Panel_Fructosamin_Info
        '
        Me.Panel_Fructosamin_Info.BackColor = System.Drawing.Color.LightYellow
        Me.Panel_Fructosamin_Info.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Fructosamin_Info.Controls.Add(Me.Label9)
        Me.Panel_Fructosamin_Info.Location = New System.Drawing.Point(408, 292)
        Me.Panel_Fructosamin_Info.Name = "Panel_Fructosamin_Info"
        Me.Panel_Fructosamin_Info.Size = New System.Drawing.Size(448, 200)
        Me.Panel_Fructosamin_Info.TabIndex = 1
        Me.Panel_Fructosamin_Info.Visible = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(430, 80)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Fructosamin: zeigt den mittleren Blutzucker der letzten 2 bis 3 Wochen und ergänzt den HbA1c-Wert."
        '
        'Panel_Cholesterin_Info
        '
        Me.Panel_Cholesterin_Info.BackColor = System.Drawing.Color.LightYellow
        Me.Panel_Cholesterin_Info.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Cholesterin_Info.Controls.Add(Me.Label10)
        Me.Panel_Cholesterin_Info.Location = New System.Drawing.Point(408, 292)
        Me.Panel_Cholesterin_Info.Name = "Panel_Cholesterin_Info"
        Me.Panel_Cholesterin_Info.Size = New System.Drawing.Size(448, 200)
        Me.Panel_Cholesterin_Info.TabIndex = 2
        Me.Panel_Cholesterin_Info.Visible = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(430, 80)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Gesamtcholesterin: ein erhöhter Wert steigert das Risiko für Herz- und Gefäßerkrankungen."
        '
        'Panel_Eiweiß_im_Urin_Info
        '
        Me.Panel_Eiweiß_im_Urin_Info.BackColor = System.Drawing.Color.LightYellow
        Me.Panel_Eiweiß_im_Urin_Info.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Eiweiß_im_Urin_Info.Controls.Add(Me.Label11)
        Me.Panel_Eiweiß_im_Urin_Info.Location = New System.Drawing.Point(408, 292)
        Me.Panel_Eiweiß_im_Urin_Info.Name = "Panel_Eiweiß_im_Urin_Info"
        Me.Panel_Eiweiß_im_Urin_Info.Size = New System.Drawing.Size(448, 200)
        Me.Panel_Eiweiß_im_Urin_Info.TabIndex = 3
        Me.Panel_Eiweiß_im_Urin_Info.Visible = False
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(430, 80)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Eiweiß im Urin: kann ein frühes Zeichen einer Nierenschädigung durch den Diabetes sein. Regelmäßig prüfen lassen."
        '
        'Panel_Augenhintergrund_Info
        '
        Me.Panel_Augenhintergrund_Info.BackColor = System.Drawing.Color.LightYellow
        Me.Panel_Augenhintergrund_Info.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Augenhintergrund_Info.Controls.Add(Me.Label12)
        Me.Panel_Augenhintergrund_Info.Location = New System.Drawing.Point(408, 292)
        Me.Panel_Augenhintergrund_Info.Name = "Panel_Augenhintergrund_Info"
        Me.Panel_Augenhintergrund_Info.Size = New System.Drawing.Size(448, 200)
        Me.Panel_Augenhintergrund_Info.TabIndex = 4
        Me.Panel_Augenhintergrund_Info.Visible = False
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(430, 80)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Augenhintergrund: die Untersuchung beim Augenarzt erkennt Schäden an der Netzhaut früh. Einmal im Jahr."
        '
        'Panel_Blutdruck_Info
        '
        Me.Panel_Blutdruck_Info.BackColor = System.Drawing.Color.LightYellow
        Me.Panel_Blutdruck_Info.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Blutdruck_Info.Controls.Add(Me.Label13)
        Me.Panel_Blutdruck_Info.Location = New System.Drawing.Point(408, 292)
        Me.Panel_Blutdruck_Info.Name = "Panel_Blutdruck_Info"
        Me.Panel_Blutdruck_Info.Size = New System.Drawing.Size(448, 200)
        Me.Panel_Blutdruck_Info.TabIndex = 5
        Me.Panel_Blutdruck_Info.Visible = False
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(430, 80)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Blutdruck: ein hoher Blutdruck belastet Herz, Nieren und Augen zusätzlich. Der Zielwert wird mit dem Arzt vereinbart."
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.Color.White
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.PictureBox4)
        Me.Panel25.Controls.Add(Me.PicBox_Emotions)
        Me.Panel25.Controls.Add(Me.lblBMI_Erklärung)
        Me.Panel25.Location = New System.Drawing.Point(4, 4)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(400, 284)
        Me.Panel25.TabIndex = 6
        '
        'PictureBox4
        '
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Location = New System.Drawing.Point(372, 6)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 20)
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "Schnelle Hilfe")
        '
        'PicBox_Emotions
        '
        Me.PicBox_Emotions.Location = New System.Drawing.Point(200, 250)
        Me.PicBox_Emotions.Name = "PicBox_Emotions"
        Me.PicBox_Emotions.Size = New System.Drawing.Size(32, 32)
        '
        'lblBMI_Erklärung
        '
        Me.lblBMI_Erklärung.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBMI_Erklärung.ForeColor = System.Drawing.Color.DarkGray
        Me.lblBMI_Erklärung.Location = New System.Drawing.Point(236, 257)
        Me.lblBMI_Erklärung.Name = "lblBMI_Erklärung"
        Me.lblBMI_Erklärung.Size = New System.Drawing.Size(156, 18)
        Me.lblBMI_Erklärung.TabIndex = 2
        '
        'Panel28
        '
        Me.Panel28.BackColor = System.Drawing.Color.White
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel28.Controls.Add(Me.PictureBox5)
        Me.Panel28.Location = New System.Drawing.Point(408, 4)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(448, 284)
        Me.Panel28.TabIndex = 7
        '
        'PictureBox5
        '
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Location = New System.Drawing.Point(420, 6)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(20, 20)
        Me.ToolTip1.SetToolTip(Me.PictureBox5, "Schnelle Hilfe")
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.White
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.PictureBox8)
        Me.Panel16.Controls.Add(Me.PictureBox9)
        Me.Panel16.Controls.Add(Me.PictureBox10)
        Me.Panel16.Controls.Add(Me.PictureBox11)
        Me.Panel16.Controls.Add(Me.PictureBox12)
        Me.Panel16.Controls.Add(Me.PictureBox13)
        Me.Panel16.Location = New System.Drawing.Point(4, 292)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(400, 200)
        Me.Panel16.TabIndex = 8
        '
        'PictureBox8
        '
        Me.PictureBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox8.Location = New System.Drawing.Point(374, 36)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(16, 16)
        Me.ToolTip1.SetToolTip(Me.PictureBox8, "Information: HbA1c")
        '
        'PictureBox9
        '
        Me.PictureBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox9.Location = New System.Drawing.Point(374, 54)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(16, 16)
        Me.ToolTip1.SetToolTip(Me.PictureBox9, "Information: Fructosamin")
        '
        'PictureBox10
        '
        Me.PictureBox10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox10.Location = New System.Drawing.Point(374, 72)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(16, 16)
        Me.ToolTip1.SetToolTip(Me.PictureBox10, "Information: Gesamtcholesterin")
        '
        'PictureBox11
        '
        Me.PictureBox11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox11.Location = New System.Drawing.Point(374, 90)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(16, 16)
        Me.ToolTip1.SetToolTip(Me.PictureBox11, "Information: Eiweiß im Urin")
        '
        'PictureBox12
        '
        Me.PictureBox12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox12.Location = New System.Drawing.Point(374, 108)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(16, 16)
        Me.ToolTip1.SetToolTip(Me.PictureBox12, "Information: Augenhintergrund")
        '
        'PictureBox13
        '
        Me.PictureBox13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox13.Location = New System.Drawing.Point(374, 126)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(16, 16)
        Me.ToolTip1.SetToolTip(Me.PictureBox13, "Information: Blutdruck")
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.White
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.PictureBox6)
        Me.Panel14.Location = New System.Drawing.Point(408, 292)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(448, 200)
        Me.Panel14.TabIndex = 9
        '
        'PictureBox6
        '
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Location = New System.Drawing.Point(420, 6)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(20, 20)
        Me.ToolTip1.SetToolTip(Me.PictureBox6, "Schnelle Hilfe")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel1.Location = New System.Drawing.Point(862, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(138, 60)
        Me.Panel1.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tagesprofil"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel2.Location = New System.Drawing.Point(862, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(138, 60)
        Me.Panel2.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(4, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 22)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Wochenprofil"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel3.Location = New System.Drawing.Point(862, 136)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(138, 60)
        Me.Panel3.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(4, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 22)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Monatsprofil"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel4.Location = New System.Drawing.Point(862, 202)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(138, 60)
        Me.Panel4.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(4, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 22)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Halbjahresprofil"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(862, 292)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(138, 44)
        Me.Button4.TabIndex = 14
        Me.Button4.Text = "Arztbericht drucken"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(862, 344)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(138, 44)
        Me.Button5.TabIndex = 15
        Me.Button5.Text = "Aktualisieren"
        '
        'TP_Daten_2
        '
        Me.TP_Daten_2.BackColor = System.Drawing.Color.Gainsboro
        Me.TP_Daten_2.Controls.Add(Me.Panel5)
        Me.TP_Daten_2.Controls.Add(Me.Chart1)
        Me.TP_Daten_2.Controls.Add(Me.Panel9)
        Me.TP_Daten_2.Controls.Add(Me.Panel13)
        Me.TP_Daten_2.Name = "TP_Daten_2"
        Me.TP_Daten_2.TabIndex = 1
        Me.TP_Daten_2.Text = "Tagesprofil"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.DateTimePicker1)
        Me.Panel5.Controls.Add(Me.btn_letzter)
        Me.Panel5.Controls.Add(Me.btn_Blutzucker)
        Me.Panel5.Controls.Add(Me.btn_Insulin)
        Me.Panel5.Controls.Add(Me.btn_Blutzucker_Insulin)
        Me.Panel5.Location = New System.Drawing.Point(4, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(996, 36)
        Me.Panel5.TabIndex = 0
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(8, 8)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(240, 20)
        Me.DateTimePicker1.TabIndex = 0
        '
        'btn_letzter
        '
        Me.btn_letzter.Location = New System.Drawing.Point(256, 4)
        Me.btn_letzter.Name = "btn_letzter"
        Me.btn_letzter.Size = New System.Drawing.Size(140, 28)
        Me.btn_letzter.TabIndex = 1
        Me.btn_letzter.Text = "Letzter Messtag"
        '
        'btn_Blutzucker
        '
        Me.btn_Blutzucker.Location = New System.Drawing.Point(404, 4)
        Me.btn_Blutzucker.Name = "btn_Blutzucker"
        Me.btn_Blutzucker.Size = New System.Drawing.Size(140, 28)
        Me.btn_Blutzucker.TabIndex = 2
        Me.btn_Blutzucker.Text = "Blutzucker"
        '
        'btn_Insulin
        '
        Me.btn_Insulin.Location = New System.Drawing.Point(552, 4)
        Me.btn_Insulin.Name = "btn_Insulin"
        Me.btn_Insulin.Size = New System.Drawing.Size(140, 28)
        Me.btn_Insulin.TabIndex = 3
        Me.btn_Insulin.Text = "Insulin"
        '
        'btn_Blutzucker_Insulin
        '
        Me.btn_Blutzucker_Insulin.Location = New System.Drawing.Point(700, 4)
        Me.btn_Blutzucker_Insulin.Name = "btn_Blutzucker_Insulin"
        Me.btn_Blutzucker_Insulin.Size = New System.Drawing.Size(140, 28)
        Me.btn_Blutzucker_Insulin.TabIndex = 4
        Me.btn_Blutzucker_Insulin.Text = "Blutzucker und Insulin"
        '
        'Chart1
        '
        Me.Chart1.Location = New System.Drawing.Point(4, 44)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(996, 388)
        Me.Chart1.TabIndex = 1
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label23)
        Me.Panel9.Controls.Add(Me.Btn_TagesChart_ausdrucken)
        Me.Panel9.Controls.Add(Me.btn_Tabellenformat)
        Me.Panel9.Location = New System.Drawing.Point(4, 436)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(560, 60)
        Me.Panel9.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        Me.Label23.Location = New System.Drawing.Point(8, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(248, 20)
        Me.Label23.TabIndex = 0
        Me.Label23.Visible = False
        '
        'Btn_TagesChart_ausdrucken
        '
        Me.Btn_TagesChart_ausdrucken.Location = New System.Drawing.Point(264, 12)
        Me.Btn_TagesChart_ausdrucken.Name = "Btn_TagesChart_ausdrucken"
        Me.Btn_TagesChart_ausdrucken.Size = New System.Drawing.Size(140, 36)
        Me.Btn_TagesChart_ausdrucken.TabIndex = 1
        Me.Btn_TagesChart_ausdrucken.Text = "Diagramm drucken"
        '
        'btn_Tabellenformat
        '
        Me.btn_Tabellenformat.Location = New System.Drawing.Point(412, 12)
        Me.btn_Tabellenformat.Name = "btn_Tabellenformat"
        Me.btn_Tabellenformat.Size = New System.Drawing.Size(140, 36)
        Me.btn_Tabellenformat.TabIndex = 2
        Me.btn_Tabellenformat.Text = "Tabelle drucken"
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Label16)
        Me.Panel13.Controls.Add(Me.Button1)
        Me.Panel13.Controls.Add(Me.Button2)
        Me.Panel13.Enabled = False
        Me.Panel13.Location = New System.Drawing.Point(568, 436)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(432, 60)
        Me.Panel13.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 20)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Tageseinträge:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(132, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 36)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Einträge löschen"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(280, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(140, 36)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Einträge ändern"
        '
        'TP_Daten_3
        '
        Me.TP_Daten_3.BackColor = System.Drawing.Color.Gainsboro
        Me.TP_Daten_3.Controls.Add(Me.Panel6)
        Me.TP_Daten_3.Controls.Add(Me.Chart2)
        Me.TP_Daten_3.Controls.Add(Me.Panel10)
        Me.TP_Daten_3.Name = "TP_Daten_3"
        Me.TP_Daten_3.TabIndex = 2
        Me.TP_Daten_3.Text = "Wochenprofil"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label14)
        Me.Panel6.Controls.Add(Me.btnWoche_Zeit_alles)
        Me.Panel6.Controls.Add(Me.btnWoche_Zeit_00_07)
        Me.Panel6.Controls.Add(Me.btnWoche_Zeit_07_12)
        Me.Panel6.Controls.Add(Me.btnWoche_Zeit_12_16)
        Me.Panel6.Controls.Add(Me.btnWoche_Zeit_16_20)
        Me.Panel6.Controls.Add(Me.btnWoche_Zeit_20_00)
        Me.Panel6.Controls.Add(Me.CmbWochenauswahl)
        Me.Panel6.Location = New System.Drawing.Point(4, 4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(996, 36)
        Me.Panel6.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 20)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Tageszeit:"
        '
        'btnWoche_Zeit_alles
        '
        Me.btnWoche_Zeit_alles.Location = New System.Drawing.Point(84, 4)
        Me.btnWoche_Zeit_alles.Name = "btnWoche_Zeit_alles"
        Me.btnWoche_Zeit_alles.Size = New System.Drawing.Size(100, 28)
        Me.btnWoche_Zeit_alles.TabIndex = 1
        Me.btnWoche_Zeit_alles.Text = "Ganzer Tag"
        '
        'btnWoche_Zeit_00_07
        '
        Me.btnWoche_Zeit_00_07.Location = New System.Drawing.Point(188, 4)
        Me.btnWoche_Zeit_00_07.Name = "btnWoche_Zeit_00_07"
        Me.btnWoche_Zeit_00_07.Size = New System.Drawing.Size(100, 28)
        Me.btnWoche_Zeit_00_07.TabIndex = 2
        Me.btnWoche_Zeit_00_07.Text = "00 - 07 Uhr"
        '
        'btnWoche_Zeit_07_12
        '
        Me.btnWoche_Zeit_07_12.Location = New System.Drawing.Point(292, 4)
        Me.btnWoche_Zeit_07_12.Name = "btnWoche_Zeit_07_12"
        Me.btnWoche_Zeit_07_12.Size = New System.Drawing.Size(100, 28)
        Me.btnWoche_Zeit_07_12.TabIndex = 3
        Me.btnWoche_Zeit_07_12.Text = "07 - 12 Uhr"
        '
        'btnWoche_Zeit_12_16
        '
        Me.btnWoche_Zeit_12_16.Location = New System.Drawing.Point(396, 4)
        Me.btnWoche_Zeit_12_16.Name = "btnWoche_Zeit_12_16"
        Me.btnWoche_Zeit_12_16.Size = New System.Drawing.Size(100, 28)
        Me.btnWoche_Zeit_12_16.TabIndex = 4
        Me.btnWoche_Zeit_12_16.Text = "12 - 16 Uhr"
        '
        'btnWoche_Zeit_16_20
        '
        Me.btnWoche_Zeit_16_20.Location = New System.Drawing.Point(500, 4)
        Me.btnWoche_Zeit_16_20.Name = "btnWoche_Zeit_16_20"
        Me.btnWoche_Zeit_16_20.Size = New System.Drawing.Size(100, 28)
        Me.btnWoche_Zeit_16_20.TabIndex = 5
        Me.btnWoche_Zeit_16_20.Text = "16 - 20 Uhr"
        '
        'btnWoche_Zeit_20_00
        '
        Me.btnWoche_Zeit_20_00.Location = New System.Drawing.Point(604, 4)
        Me.btnWoche_Zeit_20_00.Name = "btnWoche_Zeit_20_00"
        Me.btnWoche_Zeit_20_00.Size = New System.Drawing.Size(100, 28)
        Me.btnWoche_Zeit_20_00.TabIndex = 6
        Me.btnWoche_Zeit_20_00.Text = "20 - 00 Uhr"
        '
        'CmbWochenauswahl
        '
        Me.CmbWochenauswahl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWochenauswahl.Items.AddRange(New Object() {"1 Woche zurück", "2 Wochen zurück", "3 Wochen zurück", "4 Wochen zurück", "5 Wochen zurück", "6 Wochen zurück", "7 Wochen zurück", "8 Wochen zurück", "9 Wochen zurück", "10 Wochen zurück", "11 Wochen zurück", "12 Wochen zurück"})
        Me.CmbWochenauswahl.Location = New System.Drawing.Point(824, 8)
        Me.CmbWochenauswahl.Name = "CmbWochenauswahl"
        Me.CmbWochenauswahl.Size = New System.Drawing.Size(164, 21)
        Me.CmbWochenauswahl.TabIndex = 7
        '
        'Chart2
        '
        Me.Chart2.Location = New System.Drawing.Point(4, 44)
        Me.Chart2.Name = "Chart2"
        Me.Chart2.Size = New System.Drawing.Size(996, 388)
        Me.Chart2.TabIndex = 1
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label5)
        Me.Panel10.Controls.Add(Me.Btn_WochenChart_ausdrucken)
        Me.Panel10.Controls.Add(Me.Btn_WochenChart_Textformat)
        Me.Panel10.Location = New System.Drawing.Point(4, 436)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(996, 60)
        Me.Panel10.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(8, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(248, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Visible = False
        '
        'Btn_WochenChart_ausdrucken
        '
        Me.Btn_WochenChart_ausdrucken.Location = New System.Drawing.Point(264, 12)
        Me.Btn_WochenChart_ausdrucken.Name = "Btn_WochenChart_ausdrucken"
        Me.Btn_WochenChart_ausdrucken.Size = New System.Drawing.Size(140, 36)
        Me.Btn_WochenChart_ausdrucken.TabIndex = 1
        Me.Btn_WochenChart_ausdrucken.Text = "Diagramm drucken"
        '
        'Btn_WochenChart_Textformat
        '
        Me.Btn_WochenChart_Textformat.Location = New System.Drawing.Point(412, 12)
        Me.Btn_WochenChart_Textformat.Name = "Btn_WochenChart_Textformat"
        Me.Btn_WochenChart_Textformat.Size = New System.Drawing.Size(140, 36)
        Me.Btn_WochenChart_Textformat.TabIndex = 2
        Me.Btn_WochenChart_Textformat.Text = "Als Text per E-Mail"
        '
        'TP_Daten_4
        '
        Me.TP_Daten_4.BackColor = System.Drawing.Color.Gainsboro
        Me.TP_Daten_4.Controls.Add(Me.Panel7)
        Me.TP_Daten_4.Controls.Add(Me.Chart3)
        Me.TP_Daten_4.Controls.Add(Me.Panel11)
        Me.TP_Daten_4.Name = "TP_Daten_4"
        Me.TP_Daten_4.TabIndex = 3
        Me.TP_Daten_4.Text = "Monatsprofil"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label15)
        Me.Panel7.Controls.Add(Me.btnZielwert_alles)
        Me.Panel7.Controls.Add(Me.btnZielwert_unten)
        Me.Panel7.Controls.Add(Me.btnZielwert_mitte)
        Me.Panel7.Controls.Add(Me.btnZielwert_oben)
        Me.Panel7.Controls.Add(Me.CmbMonatsauswahl)
        Me.Panel7.Location = New System.Drawing.Point(4, 4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(996, 36)
        Me.Panel7.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 20)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Zielwerte:"
        '
        'btnZielwert_alles
        '
        Me.btnZielwert_alles.Location = New System.Drawing.Point(84, 4)
        Me.btnZielwert_alles.Name = "btnZielwert_alles"
        Me.btnZielwert_alles.Size = New System.Drawing.Size(130, 28)
        Me.btnZielwert_alles.TabIndex = 1
        Me.btnZielwert_alles.Text = "Alle Werte"
        '
        'btnZielwert_unten
        '
        Me.btnZielwert_unten.Location = New System.Drawing.Point(218, 4)
        Me.btnZielwert_unten.Name = "btnZielwert_unten"
        Me.btnZielwert_unten.Size = New System.Drawing.Size(130, 28)
        Me.btnZielwert_unten.TabIndex = 2
        Me.btnZielwert_unten.Text = "Unter dem Zielwert"
        '
        'btnZielwert_mitte
        '
        Me.btnZielwert_mitte.Location = New System.Drawing.Point(352, 4)
        Me.btnZielwert_mitte.Name = "btnZielwert_mitte"
        Me.btnZielwert_mitte.Size = New System.Drawing.Size(130, 28)
        Me.btnZielwert_mitte.TabIndex = 3
        Me.btnZielwert_mitte.Text = "Im Zielbereich"
        '
        'btnZielwert_oben
        '
        Me.btnZielwert_oben.Location = New System.Drawing.Point(486, 4)
        Me.btnZielwert_oben.Name = "btnZielwert_oben"
        Me.btnZielwert_oben.Size = New System.Drawing.Size(130, 28)
        Me.btnZielwert_oben.TabIndex = 4
        Me.btnZielwert_oben.Text = "Über dem Zielwert"
        '
        'CmbMonatsauswahl
        '
        Me.CmbMonatsauswahl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMonatsauswahl.Items.AddRange(New Object() {"1 Monat zurück", "2 Monate zurück", "3 Monate zurück", "4 Monate zurück", "5 Monate zurück", "6 Monate zurück", "7 Monate zurück", "8 Monate zurück", "9 Monate zurück", "10 Monate zurück", "11 Monate zurück", "12 Monate zurück"})
        Me.CmbMonatsauswahl.Location = New System.Drawing.Point(824, 8)
        Me.CmbMonatsauswahl.Name = "CmbMonatsauswahl"
        Me.CmbMonatsauswahl.Size = New System.Drawing.Size(164, 21)
        Me.CmbMonatsauswahl.TabIndex = 5
        '
        'Chart3
        '
        Me.Chart3.Location = New System.Drawing.Point(4, 44)
        Me.Chart3.Name = "Chart3"
        Me.Chart3.Size = New System.Drawing.Size(996, 388)
        Me.Chart3.TabIndex = 1
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Label6)
        Me.Panel11.Controls.Add(Me.Btn_MonatsChart_ausdrucken)
        Me.Panel11.Controls.Add(Me.Button3)
        Me.Panel11.Location = New System.Drawing.Point(4, 436)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(996, 60)
        Me.Panel11.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(8, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(248, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Visible = False
        '
        'Btn_MonatsChart_ausdrucken
        '
        Me.Btn_MonatsChart_ausdrucken.Location = New System.Drawing.Point(264, 12)
        Me.Btn_MonatsChart_ausdrucken.Name = "Btn_MonatsChart_ausdrucken"
        Me.Btn_MonatsChart_ausdrucken.Size = New System.Drawing.Size(140, 36)
        Me.Btn_MonatsChart_ausdrucken.TabIndex = 1
        Me.Btn_MonatsChart_ausdrucken.Text = "Diagramm drucken"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(412, 12)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(140, 36)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Als Text per E-Mail"
        '
        'TP_Daten_5
        '
        Me.TP_Daten_5.BackColor = System.Drawing.Color.Gainsboro
        Me.TP_Daten_5.Controls.Add(Me.Panel8)
        Me.TP_Daten_5.Controls.Add(Me.Chart4)
        Me.TP_Daten_5.Controls.Add(Me.Panel12)
        Me.TP_Daten_5.Controls.Add(Me.Panel24)
        Me.TP_Daten_5.Name = "TP_Daten_5"
        Me.TP_Daten_5.TabIndex = 4
        Me.TP_Daten_5.Text = "Halbjahresprofil"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.CmbGesamtauswahl)
        Me.Panel8.Location = New System.Drawing.Point(4, 4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(996, 36)
        Me.Panel8.TabIndex = 0
        '
        'CmbGesamtauswahl
        '
        Me.CmbGesamtauswahl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGesamtauswahl.Location = New System.Drawing.Point(8, 8)
        Me.CmbGesamtauswahl.Name = "CmbGesamtauswahl"
        Me.CmbGesamtauswahl.Size = New System.Drawing.Size(240, 21)
        Me.CmbGesamtauswahl.TabIndex = 0
        '
        'Chart4
        '
        Me.Chart4.Location = New System.Drawing.Point(4, 44)
        Me.Chart4.Name = "Chart4"
        Me.Chart4.Size = New System.Drawing.Size(996, 388)
        Me.Chart4.TabIndex = 1
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label7)
        Me.Panel12.Controls.Add(Me.Btn_GesamtChart_ausdrucken)
        Me.Panel12.Location = New System.Drawing.Point(4, 436)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(560, 60)
        Me.Panel12.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(8, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(248, 20)
        Me.Label7.TabIndex = 0
        Me.Label7.Visible = False
        '
        'Btn_GesamtChart_ausdrucken
        '
        Me.Btn_GesamtChart_ausdrucken.Location = New System.Drawing.Point(264, 12)
        Me.Btn_GesamtChart_ausdrucken.Name = "Btn_GesamtChart_ausdrucken"
        Me.Btn_GesamtChart_ausdrucken.Size = New System.Drawing.Size(140, 36)
        Me.Btn_GesamtChart_ausdrucken.TabIndex = 1
        Me.Btn_GesamtChart_ausdrucken.Text = "Diagramm drucken"
        '
        'Panel24
        '
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.Label26)
        Me.Panel24.Controls.Add(Me.Button7)
        Me.Panel24.Controls.Add(Me.Button8)
        Me.Panel24.Location = New System.Drawing.Point(568, 436)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(432, 60)
        Me.Panel24.TabIndex = 3
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(8, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(120, 20)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Wochenwerte:"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(132, 12)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(140, 36)
        Me.Button7.TabIndex = 1
        Me.Button7.Text = "Als Text per E-Mail"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(280, 12)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(140, 36)
        Me.Button8.TabIndex = 2
        Me.Button8.Text = "Tabelle drucken"
        '
        'TP_Daten_6
        '
        Me.TP_Daten_6.BackColor = System.Drawing.Color.Gainsboro
        Me.TP_Daten_6.Controls.Add(Me.Panel15)
        Me.TP_Daten_6.Controls.Add(Me.Panel17)
        Me.TP_Daten_6.Controls.Add(Me.Panel18)
        Me.TP_Daten_6.Controls.Add(Me.Panel19)
        Me.TP_Daten_6.Controls.Add(Me.Panel20)
        Me.TP_Daten_6.Controls.Add(Me.Panel21)
        Me.TP_Daten_6.Controls.Add(Me.Panel22)
        Me.TP_Daten_6.Controls.Add(Me.Panel23)
        Me.TP_Daten_6.Name = "TP_Daten_6"
        Me.TP_Daten_6.TabIndex = 5
        Me.TP_Daten_6.Text = "Laborwerte"
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.White
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Label17)
        Me.Panel15.Controls.Add(Me.PictureBox19)
        Me.Panel15.Controls.Add(Me.Chart_Körpergewicht)
        Me.Panel15.Location = New System.Drawing.Point(4, 4)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(246, 242)
        Me.Panel15.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(4, 4)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(200, 20)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Körpergewicht"
        '
        'PictureBox19
        '
        Me.PictureBox19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox19.Location = New System.Drawing.Point(216, 2)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(22, 22)
        Me.ToolTip1.SetToolTip(Me.PictureBox19, "Körpergewicht drucken")
        '
        'Chart_Körpergewicht
        '
        Me.Chart_Körpergewicht.Location = New System.Drawing.Point(2, 28)
        Me.Chart_Körpergewicht.Name = "Chart_Körpergewicht"
        Me.Chart_Körpergewicht.Size = New System.Drawing.Size(240, 210)
        Me.Chart_Körpergewicht.TabIndex = 2
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.White
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.Label18)
        Me.Panel17.Controls.Add(Me.PictureBox18)
        Me.Panel17.Controls.Add(Me.Chart_Blutdruck)
        Me.Panel17.Location = New System.Drawing.Point(254, 4)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(246, 242)
        Me.Panel17.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(4, 4)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(200, 20)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Blutdruck"
        '
        'PictureBox18
        '
        Me.PictureBox18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox18.Location = New System.Drawing.Point(216, 2)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(22, 22)
        Me.ToolTip1.SetToolTip(Me.PictureBox18, "Blutdruck drucken")
        '
        'Chart_Blutdruck
        '
        Me.Chart_Blutdruck.Location = New System.Drawing.Point(2, 28)
        Me.Chart_Blutdruck.Name = "Chart_Blutdruck"
        Me.Chart_Blutdruck.Size = New System.Drawing.Size(240, 210)
        Me.Chart_Blutdruck.TabIndex = 2
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.White
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.Label19)
        Me.Panel18.Controls.Add(Me.PictureBox16)
        Me.Panel18.Controls.Add(Me.Chart_Cholesterin)
        Me.Panel18.Location = New System.Drawing.Point(504, 4)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(246, 242)
        Me.Panel18.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(4, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(200, 20)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Gesamtcholesterin"
        '
        'PictureBox16
        '
        Me.PictureBox16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox16.Location = New System.Drawing.Point(216, 2)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(22, 22)
        Me.ToolTip1.SetToolTip(Me.PictureBox16, "Gesamtcholesterin drucken")
        '
        'Chart_Cholesterin
        '
        Me.Chart_Cholesterin.Location = New System.Drawing.Point(2, 28)
        Me.Chart_Cholesterin.Name = "Chart_Cholesterin"
        Me.Chart_Cholesterin.Size = New System.Drawing.Size(240, 210)
        Me.Chart_Cholesterin.TabIndex = 2
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.White
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.Label20)
        Me.Panel19.Controls.Add(Me.PictureBox17)
        Me.Panel19.Controls.Add(Me.Chart_LDL_HDL)
        Me.Panel19.Location = New System.Drawing.Point(754, 4)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(246, 242)
        Me.Panel19.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(4, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(200, 20)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "LDL-HDL Faktor"
        '
        'PictureBox17
        '
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox17.Location = New System.Drawing.Point(216, 2)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(22, 22)
        Me.ToolTip1.SetToolTip(Me.PictureBox17, "LDL-HDL Faktor drucken")
        '
        'Chart_LDL_HDL
        '
        Me.Chart_LDL_HDL.Location = New System.Drawing.Point(2, 28)
        Me.Chart_LDL_HDL.Name = "Chart_LDL_HDL"
        Me.Chart_LDL_HDL.Size = New System.Drawing.Size(240, 210)
        Me.Chart_LDL_HDL.TabIndex = 2
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.White
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.Label21)
        Me.Panel20.Controls.Add(Me.PictureBox20)
        Me.Panel20.Controls.Add(Me.Chart_Triglyceride)
        Me.Panel20.Location = New System.Drawing.Point(4, 250)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(246, 242)
        Me.Panel20.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(4, 4)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(200, 20)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Triglyceride"
        '
        'PictureBox20
        '
        Me.PictureBox20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox20.Location = New System.Drawing.Point(216, 2)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(22, 22)
        Me.ToolTip1.SetToolTip(Me.PictureBox20, "Triglyceride drucken")
        '
        'Chart_Triglyceride
        '
        Me.Chart_Triglyceride.Location = New System.Drawing.Point(2, 28)
        Me.Chart_Triglyceride.Name = "Chart_Triglyceride"
        Me.Chart_Triglyceride.Size = New System.Drawing.Size(240, 210)
        Me.Chart_Triglyceride.TabIndex = 2
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.Color.White
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.Label22)
        Me.Panel21.Controls.Add(Me.PictureBox7)
        Me.Panel21.Controls.Add(Me.Chart_Kreatinin)
        Me.Panel21.Location = New System.Drawing.Point(254, 250)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(246, 242)
        Me.Panel21.TabIndex = 5
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(4, 4)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(200, 20)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Kreatinin"
        '
        'PictureBox7
        '
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox7.Location = New System.Drawing.Point(216, 2)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(22, 22)
        Me.ToolTip1.SetToolTip(Me.PictureBox7, "Kreatinin drucken")
        '
        'Chart_Kreatinin
        '
        Me.Chart_Kreatinin.Location = New System.Drawing.Point(2, 28)
        Me.Chart_Kreatinin.Name = "Chart_Kreatinin"
        Me.Chart_Kreatinin.Size = New System.Drawing.Size(240, 210)
        Me.Chart_Kreatinin.TabIndex = 2
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.White
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.Label24)
        Me.Panel22.Controls.Add(Me.PictureBox14)
        Me.Panel22.Controls.Add(Me.Chart_HBA1C)
        Me.Panel22.Location = New System.Drawing.Point(504, 250)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(246, 242)
        Me.Panel22.TabIndex = 6
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(4, 4)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(200, 20)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "HbA1c"
        '
        'PictureBox14
        '
        Me.PictureBox14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox14.Location = New System.Drawing.Point(216, 2)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(22, 22)
        Me.ToolTip1.SetToolTip(Me.PictureBox14, "HbA1c drucken")
        '
        'Chart_HBA1C
        '
        Me.Chart_HBA1C.Location = New System.Drawing.Point(2, 28)
        Me.Chart_HBA1C.Name = "Chart_HBA1C"
        Me.Chart_HBA1C.Size = New System.Drawing.Size(240, 210)
        Me.Chart_HBA1C.TabIndex = 2
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.White
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.Label25)
        Me.Panel23.Controls.Add(Me.PictureBox15)
        Me.Panel23.Controls.Add(Me.Chart_Fructosamin)
        Me.Panel23.Location = New System.Drawing.Point(754, 250)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(246, 242)
        Me.Panel23.TabIndex = 7
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(4, 4)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(200, 20)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Fructosamin"
        '
        'PictureBox15
        '
        Me.PictureBox15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox15.Location = New System.Drawing.Point(216, 2)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(22, 22)
        Me.ToolTip1.SetToolTip(Me.PictureBox15, "Fructosamin drucken")
        '
        'Chart_Fructosamin
        '
        Me.Chart_Fructosamin.Location = New System.Drawing.Point(2, 28)
        Me.Chart_Fructosamin.Name = "Chart_Fructosamin"
        Me.Chart_Fructosamin.Size = New System.Drawing.Size(240, 210)
        Me.Chart_Fructosamin.TabIndex = 2
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Black
        Me.PictureBox3.Location = New System.Drawing.Point(0, 672)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(34, 34)
        '
        'PictureBoxNewsticker
        '
        Me.PictureBoxNewsticker.BackColor = System.Drawing.Color.Black
        Me.PictureBoxNewsticker.Location = New System.Drawing.Point(34, 672)
        Me.PictureBoxNewsticker.Name = "PictureBoxNewsticker"
        Me.PictureBoxNewsticker.Size = New System.Drawing.Size(982, 34)
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1016, 706)
        Me.Controls.Add(Me.PictureBox21)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBoxNewsticker)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Diabetes-Tagebuch"
        Me.TP_Daten_6.ResumeLayout(False)
        Me.TP_Daten_5.ResumeLayout(False)
        Me.TP_Daten_4.ResumeLayout(False)
        Me.TP_Daten_3.ResumeLayout(False)
        Me.TP_Daten_2.ResumeLayout(False)
        Me.TP_Daten_1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TP_Menü_6.ResumeLayout(False)
        Me.TP_Menü_5.ResumeLayout(False)
        Me.TP_Menü_4.ResumeLayout(False)
        Me.TP_Menü_3.ResumeLayout(False)
        Me.TP_Menü_2.ResumeLayout(False)
        Me.TP_Menü_1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
