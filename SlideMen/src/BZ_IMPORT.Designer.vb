<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BZ_IMPORT
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Button14 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrReadCommPort = New System.Windows.Forms.Timer(Me.components)
        Me.TimCOMPrüfen = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(20, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(740, 44)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = ""
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioButton1, Me.RadioButton2, Me.RadioButton3, Me.RadioButton4, Me.RadioButton5, Me.RadioButton6, Me.RadioButton7, Me.RadioButton8})
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(20, 64)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(740, 40)
        Me.Panel1.TabIndex = 1
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(20, 10)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "COM1"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(110, 10)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "COM2"
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(200, 10)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "COM3"
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(290, 10)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.Text = "COM4"
        '
        'RadioButton5
        '
        Me.RadioButton5.Location = New System.Drawing.Point(380, 10)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.Text = "COM5"
        '
        'RadioButton6
        '
        Me.RadioButton6.Location = New System.Drawing.Point(470, 10)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton6.TabIndex = 5
        Me.RadioButton6.Text = "COM6"
        '
        'RadioButton7
        '
        Me.RadioButton7.Location = New System.Drawing.Point(560, 10)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton7.TabIndex = 6
        Me.RadioButton7.Text = "COM7"
        '
        'RadioButton8
        '
        Me.RadioButton8.Location = New System.Drawing.Point(650, 10)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton8.TabIndex = 7
        Me.RadioButton8.Text = "COM8"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(20, 112)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(740, 308)
        Me.Panel2.TabIndex = 2
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage5, Me.TabPage7, Me.TabPage8, Me.TabPage9, Me.TabPage10, Me.TabPage11})
        Me.TabControl1.Enabled = False
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(724, 292)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel3})
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(716, 266)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Bayer"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel4, Me.Panel13, Me.Panel6, Me.Panel14, Me.Panel5})
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(716, 266)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "FreeStyle"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel9, Me.Label3})
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(716, 266)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "OneTouch"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel15, Me.Panel16, Me.Panel7})
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(716, 266)
        Me.TabPage5.TabIndex = 3
        Me.TabPage5.Text = "Finetest"
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.White
        Me.TabPage7.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button3})
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(716, 266)
        Me.TabPage7.TabIndex = 4
        Me.TabPage7.Text = "GlucoCheckPlus"
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.White
        Me.TabPage8.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel10})
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(716, 266)
        Me.TabPage8.TabIndex = 5
        Me.TabPage8.Text = "GlucoMen Lx"
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.White
        Me.TabPage9.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button1, Me.Button2, Me.Button5, Me.Button13, Me.Button16, Me.Button19})
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(716, 266)
        Me.TabPage9.TabIndex = 6
        Me.TabPage9.Text = "Weitere Messgeräte"
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.Color.White
        Me.TabPage10.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button23})
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(716, 266)
        Me.TabPage10.TabIndex = 7
        Me.TabPage10.Text = "ACCU-CHEK Mobile"
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.Color.White
        Me.TabPage11.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel8})
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(716, 266)
        Me.TabPage11.TabIndex = 8
        Me.TabPage11.Text = "GlucoMen Gm"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Button4)
        Me.Panel4.Location = New System.Drawing.Point(16, 16)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(168, 80)
        Me.Panel4.TabIndex = 0
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(0, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(168, 80)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "FreeStyle mini"
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.Button11)
        Me.Panel13.Location = New System.Drawing.Point(200, 16)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(168, 80)
        Me.Panel13.TabIndex = 1
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(0, 0)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(168, 80)
        Me.Button11.TabIndex = 0
        Me.Button11.Text = "FreeStyle Lite"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Button10)
        Me.Panel6.Location = New System.Drawing.Point(384, 16)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(168, 80)
        Me.Panel6.TabIndex = 2
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(0, 0)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(168, 80)
        Me.Button10.TabIndex = 0
        Me.Button10.Text = "FreeStyle Freedom"
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Button12)
        Me.Panel14.Location = New System.Drawing.Point(16, 112)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(168, 80)
        Me.Panel14.TabIndex = 3
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(0, 0)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(168, 80)
        Me.Button12.TabIndex = 0
        Me.Button12.Text = "FreeStyle Freedom Lite"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Button7)
        Me.Panel5.Location = New System.Drawing.Point(200, 112)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(168, 80)
        Me.Panel5.TabIndex = 4
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(0, 0)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(168, 80)
        Me.Button7.TabIndex = 0
        Me.Button7.Text = "FreeStyle classic"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Button6)
        Me.Panel9.Location = New System.Drawing.Point(16, 16)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(168, 80)
        Me.Panel9.TabIndex = 5
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(0, 0)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(168, 80)
        Me.Button6.TabIndex = 0
        Me.Button6.Text = "OneTouch Ultra"
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.Button20)
        Me.Panel15.Location = New System.Drawing.Point(16, 16)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(168, 80)
        Me.Panel15.TabIndex = 6
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(0, 0)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(168, 80)
        Me.Button20.TabIndex = 0
        Me.Button20.Text = "Finetest"
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.Button21)
        Me.Panel16.Location = New System.Drawing.Point(200, 16)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(168, 80)
        Me.Panel16.TabIndex = 7
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(0, 0)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(168, 80)
        Me.Button21.TabIndex = 0
        Me.Button21.Text = "Finetest-Premium"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Button22)
        Me.Panel7.Location = New System.Drawing.Point(384, 16)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(168, 80)
        Me.Panel7.TabIndex = 8
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(0, 0)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(168, 80)
        Me.Button22.TabIndex = 0
        Me.Button22.Text = "Metrado-Gluceofine"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Button18)
        Me.Panel10.Location = New System.Drawing.Point(16, 16)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(168, 80)
        Me.Panel10.TabIndex = 9
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(0, 0)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(168, 80)
        Me.Button18.TabIndex = 0
        Me.Button18.Text = "GlucoMen Lx"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Location = New System.Drawing.Point(16, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(676, 112)
        Me.Panel3.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(676, 112)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Bayer Messgeräte (Breeze, Contour, DEX, Elite XL): COM-Anschluss auswählen, Messgerät mit dem PC verbinden und einschalten - der Datenimport startet von selbst, sobald sich das Messgerät meldet."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel8.Controls.Add(Me.Label4)
        Me.Panel8.Location = New System.Drawing.Point(16, 16)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(676, 112)
        Me.Panel8.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(676, 112)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "GlucoMen Gm: Der Datenimport aus diesem Messgerät ist im Moment noch nicht möglich."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(16, 16)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(168, 80)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "GlucoCheckPlus"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(16, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(168, 56)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "OneTouch UltraEasy"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(200, 16)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(168, 56)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "ACCU-CHEK Aviva"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(384, 16)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(168, 56)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "ACCU-CHEK Compact Plus"
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(16, 88)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(168, 56)
        Me.Button13.TabIndex = 5
        Me.Button13.Text = "Contour USB"
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.Location = New System.Drawing.Point(200, 88)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(168, 56)
        Me.Button16.TabIndex = 6
        Me.Button16.Text = "OneTouch Vita"
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(384, 88)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(168, 56)
        Me.Button19.TabIndex = 7
        Me.Button19.Text = "Andere Messgeräte"
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Location = New System.Drawing.Point(16, 16)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(168, 80)
        Me.Button23.TabIndex = 8
        Me.Button23.Text = "ACCU-CHEK Mobile"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(200, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 80)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = ""
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(20, 432)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(612, 28)
        Me.ProgressBar1.TabIndex = 3
        Me.ProgressBar1.Maximum = 960
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.White
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(644, 432)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(116, 28)
        Me.Button14.TabIndex = 4
        Me.Button14.Text = "Schließen"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 250
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'Timer5
        '
        Me.Timer5.Interval = 300
        '
        'Timer6
        '
        Me.Timer6.Interval = 1000
        '
        'Timer7
        '
        Me.Timer7.Interval = 1000
        '
        'tmrReadCommPort
        '
        Me.tmrReadCommPort.Interval = 50
        '
        'TimCOMPrüfen
        '
        Me.TimCOMPrüfen.Interval = 500
        '
        'BZ_IMPORT
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(780, 476)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Panel1, Me.Panel2, Me.ProgressBar1, Me.Button14})
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BZ_IMPORT"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datenimport aus dem Messgerät"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
