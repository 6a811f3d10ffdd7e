<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintChart
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Chart1 As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblBenutzername As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lbl_geschlecht As System.Windows.Forms.Label
    Friend WithEvents lbl_gewicht As System.Windows.Forms.Label
    Friend WithEvents lbl_Körpergröße As System.Windows.Forms.Label
    Friend WithEvents PicBox_Emotions As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_body_mass_index As System.Windows.Forms.Label
    Friend WithEvents lbl_hba1c As System.Windows.Forms.Label
    Friend WithEvents lbl_fructosamin As System.Windows.Forms.Label
    Friend WithEvents lbl_gesamt_cholesterin As System.Windows.Forms.Label
    Friend WithEvents lbl_blutdruck As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lbl_Triglyceride As System.Windows.Forms.Label
    Friend WithEvents lbl_Kreatinin As System.Windows.Forms.Label
    Friend WithEvents lbl_LDL_HDL_Faktor As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents lblBMI_Erklärung As Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PrintChart))
        Me.Chart1 = New SoftwareFX.ChartFX.Lite.Chart
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PicBox_Emotions = New System.Windows.Forms.PictureBox
        Me.lblBMI_Erklärung = New System.Windows.Forms.Label
        Me.lbl_body_mass_index = New System.Windows.Forms.Label
        Me.lbl_Körpergröße = New System.Windows.Forms.Label
        Me.lbl_gewicht = New System.Windows.Forms.Label
        Me.lbl_geschlecht = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblBenutzername = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lbl_LDL_HDL_Faktor = New System.Windows.Forms.Label
        Me.lbl_Kreatinin = New System.Windows.Forms.Label
        Me.lbl_Triglyceride = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lbl_blutdruck = New System.Windows.Forms.Label
        Me.lbl_gesamt_cholesterin = New System.Windows.Forms.Label
        Me.lbl_fructosamin = New System.Windows.Forms.Label
        Me.lbl_hba1c = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.White
        Me.Chart1.Location = New System.Drawing.Point(0, 24)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(696, 272)
        Me.Chart1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PicBox_Emotions)
        Me.GroupBox1.Controls.Add(Me.lblBMI_Erklärung)
        Me.GroupBox1.Controls.Add(Me.lbl_body_mass_index)
        Me.GroupBox1.Controls.Add(Me.lbl_Körpergröße)
        Me.GroupBox1.Controls.Add(Me.lbl_gewicht)
        Me.GroupBox1.Controls.Add(Me.lbl_geschlecht)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lblBenutzername)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(8, 304)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 408)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ihre persönlichen Daten"
        '
        'PicBox_Emotions
        '
        Me.PicBox_Emotions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Emotions.Location = New System.Drawing.Point(184, 363)
        Me.PicBox_Emotions.Name = "PicBox_Emotions"
        Me.PicBox_Emotions.Size = New System.Drawing.Size(32, 32)
        Me.PicBox_Emotions.TabIndex = 51
        Me.PicBox_Emotions.TabStop = False
        '
        'lblBMI_Erklärung
        '
        Me.lblBMI_Erklärung.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBMI_Erklärung.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBMI_Erklärung.ForeColor = System.Drawing.Color.DarkGray
        Me.lblBMI_Erklärung.Location = New System.Drawing.Point(216, 368)
        Me.lblBMI_Erklärung.Name = "lblBMI_Erklärung"
        Me.lblBMI_Erklärung.Size = New System.Drawing.Size(146, 20)
        Me.lblBMI_Erklärung.TabIndex = 50
        Me.lblBMI_Erklärung.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_body_mass_index
        '
        Me.lbl_body_mass_index.ForeColor = System.Drawing.Color.Black
        Me.lbl_body_mass_index.Location = New System.Drawing.Point(136, 368)
        Me.lbl_body_mass_index.Name = "lbl_body_mass_index"
        Me.lbl_body_mass_index.Size = New System.Drawing.Size(48, 20)
        Me.lbl_body_mass_index.TabIndex = 49
        Me.lbl_body_mass_index.Text = "lbl_body_mass_index"
        Me.lbl_body_mass_index.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Körpergröße
        '
        Me.lbl_Körpergröße.ForeColor = System.Drawing.Color.Black
        Me.lbl_Körpergröße.Location = New System.Drawing.Point(136, 328)
        Me.lbl_Körpergröße.Name = "lbl_Körpergröße"
        Me.lbl_Körpergröße.Size = New System.Drawing.Size(144, 20)
        Me.lbl_Körpergröße.TabIndex = 48
        Me.lbl_Körpergröße.Text = "lbl_Körpergröße"
        '
        'lbl_gewicht
        '
        Me.lbl_gewicht.ForeColor = System.Drawing.Color.Black
        Me.lbl_gewicht.Location = New System.Drawing.Point(136, 290)
        Me.lbl_gewicht.Name = "lbl_gewicht"
        Me.lbl_gewicht.Size = New System.Drawing.Size(144, 20)
        Me.lbl_gewicht.TabIndex = 47
        Me.lbl_gewicht.Text = "lbl_gewicht"
        '
        'lbl_geschlecht
        '
        Me.lbl_geschlecht.ForeColor = System.Drawing.Color.Black
        Me.lbl_geschlecht.Location = New System.Drawing.Point(136, 138)
        Me.lbl_geschlecht.Name = "lbl_geschlecht"
        Me.lbl_geschlecht.Size = New System.Drawing.Size(144, 20)
        Me.lbl_geschlecht.TabIndex = 46
        Me.lbl_geschlecht.Text = "lbl_geschlecht"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(8, 138)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(128, 20)
        Me.Label21.TabIndex = 45
        Me.Label21.Text = "Geschlecht:"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(8, 100)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(128, 20)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "Nachname:"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(8, 368)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(128, 20)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "Body-Mass-Index:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(8, 328)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(128, 20)
        Me.Label18.TabIndex = 42
        Me.Label18.Text = "Körpergröße:"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 290)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 20)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Körpergewicht:"
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(136, 252)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(224, 20)
        Me.Label15.TabIndex = 40
        Me.Label15.Text = "Label15"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(8, 252)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 20)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "Aktuelles Alter:"
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(136, 176)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(224, 20)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Label8"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(136, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(224, 20)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Label7"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(136, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(224, 20)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Label6"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(136, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(224, 20)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Label5"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 20)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Diabetes-Typ:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 214)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 20)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Geburtsdatum:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 20)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Vorname:"
        '
        'lblBenutzername
        '
        Me.lblBenutzername.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBenutzername.ForeColor = System.Drawing.Color.Black
        Me.lblBenutzername.Location = New System.Drawing.Point(8, 24)
        Me.lblBenutzername.Name = "lblBenutzername"
        Me.lblBenutzername.Size = New System.Drawing.Size(128, 20)
        Me.lblBenutzername.TabIndex = 30
        Me.lblBenutzername.Text = "Benutzername:"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(136, 214)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(224, 20)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Label9"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(384, 304)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(304, 228)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ihre aktuellen Durchschnittswerte"
        '
        'Label41
        '
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(168, 185)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(128, 16)
        Me.Label41.TabIndex = 59
        Me.Label41.Text = "Label41"
        '
        'Label40
        '
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(168, 162)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(128, 16)
        Me.Label40.TabIndex = 58
        Me.Label40.Text = "Label40"
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(8, 208)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(152, 16)
        Me.Label39.TabIndex = 57
        Me.Label39.Text = "LDL-HDL-Faktor:"
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(8, 185)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(152, 16)
        Me.Label37.TabIndex = 56
        Me.Label37.Text = "Kreatinin:"
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(8, 162)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(152, 16)
        Me.Label36.TabIndex = 55
        Me.Label36.Text = "Triglyceride:"
        '
        'Label28
        '
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(168, 139)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(128, 16)
        Me.Label28.TabIndex = 48
        Me.Label28.Text = "Label28"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(8, 139)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(152, 16)
        Me.Label27.TabIndex = 47
        Me.Label27.Text = "Blutdruck:"
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(168, 116)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(128, 16)
        Me.Label16.TabIndex = 45
        Me.Label16.Text = "Label16"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(72, 116)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(56, 24)
        Me.PictureBox1.TabIndex = 44
        Me.PictureBox1.TabStop = False
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(8, 116)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(152, 16)
        Me.Label33.TabIndex = 43
        Me.Label33.Text = "Zielwert:"
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(168, 93)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(128, 16)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "Label13"
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(168, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(128, 16)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "Label12"
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(168, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 16)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "Label11"
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(168, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 16)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Label10"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(8, 93)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(152, 16)
        Me.Label32.TabIndex = 25
        Me.Label32.Text = "Gesamtdurchschnitt:"
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(8, 70)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(152, 16)
        Me.Label34.TabIndex = 24
        Me.Label34.Text = "Monatsdurchschnitt:"
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(8, 47)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(152, 16)
        Me.Label35.TabIndex = 23
        Me.Label35.Text = "Wochendurchschnitt:"
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(8, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(152, 16)
        Me.Label38.TabIndex = 22
        Me.Label38.Text = "Berechneter HbA1c:"
        '
        'Label42
        '
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(168, 208)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(128, 16)
        Me.Label42.TabIndex = 49
        Me.Label42.Text = "Label42"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(88, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(536, 20)
        Me.Label17.TabIndex = 25
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label17.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lbl_LDL_HDL_Faktor)
        Me.GroupBox3.Controls.Add(Me.lbl_Kreatinin)
        Me.GroupBox3.Controls.Add(Me.lbl_Triglyceride)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.lbl_blutdruck)
        Me.GroupBox3.Controls.Add(Me.lbl_gesamt_cholesterin)
        Me.GroupBox3.Controls.Add(Me.lbl_fructosamin)
        Me.GroupBox3.Controls.Add(Me.lbl_hba1c)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(384, 536)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(304, 176)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ihre aktuellen Arztergebnisse"
        '
        'lbl_LDL_HDL_Faktor
        '
        Me.lbl_LDL_HDL_Faktor.ForeColor = System.Drawing.Color.Black
        Me.lbl_LDL_HDL_Faktor.Location = New System.Drawing.Point(168, 156)
        Me.lbl_LDL_HDL_Faktor.Name = "lbl_LDL_HDL_Faktor"
        Me.lbl_LDL_HDL_Faktor.Size = New System.Drawing.Size(128, 16)
        Me.lbl_LDL_HDL_Faktor.TabIndex = 59
        Me.lbl_LDL_HDL_Faktor.Text = "lbl_LDL_HDL_Faktor"
        '
        'lbl_Kreatinin
        '
        Me.lbl_Kreatinin.ForeColor = System.Drawing.Color.Black
        Me.lbl_Kreatinin.Location = New System.Drawing.Point(168, 134)
        Me.lbl_Kreatinin.Name = "lbl_Kreatinin"
        Me.lbl_Kreatinin.Size = New System.Drawing.Size(128, 16)
        Me.lbl_Kreatinin.TabIndex = 58
        Me.lbl_Kreatinin.Text = "lbl_Kreatinin"
        '
        'lbl_Triglyceride
        '
        Me.lbl_Triglyceride.ForeColor = System.Drawing.Color.Black
        Me.lbl_Triglyceride.Location = New System.Drawing.Point(168, 112)
        Me.lbl_Triglyceride.Name = "lbl_Triglyceride"
        Me.lbl_Triglyceride.Size = New System.Drawing.Size(128, 16)
        Me.lbl_Triglyceride.TabIndex = 57
        Me.lbl_Triglyceride.Text = "lbl_Triglyceride"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(8, 156)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(144, 16)
        Me.Label31.TabIndex = 56
        Me.Label31.Text = "LDL-HDL-Faktor:"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(8, 134)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(144, 16)
        Me.Label30.TabIndex = 55
        Me.Label30.Text = "Kreatinin:"
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(8, 112)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(144, 16)
        Me.Label29.TabIndex = 54
        Me.Label29.Text = "Triglyceride:"
        '
        'lbl_blutdruck
        '
        Me.lbl_blutdruck.ForeColor = System.Drawing.Color.Black
        Me.lbl_blutdruck.Location = New System.Drawing.Point(168, 90)
        Me.lbl_blutdruck.Name = "lbl_blutdruck"
        Me.lbl_blutdruck.Size = New System.Drawing.Size(128, 16)
        Me.lbl_blutdruck.TabIndex = 53
        Me.lbl_blutdruck.Text = "lbl_blutdruck"
        '
        'lbl_gesamt_cholesterin
        '
        Me.lbl_gesamt_cholesterin.ForeColor = System.Drawing.Color.Black
        Me.lbl_gesamt_cholesterin.Location = New System.Drawing.Point(168, 68)
        Me.lbl_gesamt_cholesterin.Name = "lbl_gesamt_cholesterin"
        Me.lbl_gesamt_cholesterin.Size = New System.Drawing.Size(128, 16)
        Me.lbl_gesamt_cholesterin.TabIndex = 52
        Me.lbl_gesamt_cholesterin.Text = "lbl_gesamt_cholesterin"
        '
        'lbl_fructosamin
        '
        Me.lbl_fructosamin.ForeColor = System.Drawing.Color.Black
        Me.lbl_fructosamin.Location = New System.Drawing.Point(168, 46)
        Me.lbl_fructosamin.Name = "lbl_fructosamin"
        Me.lbl_fructosamin.Size = New System.Drawing.Size(128, 16)
        Me.lbl_fructosamin.TabIndex = 51
        Me.lbl_fructosamin.Text = "lbl_fructosamin"
        '
        'lbl_hba1c
        '
        Me.lbl_hba1c.ForeColor = System.Drawing.Color.Black
        Me.lbl_hba1c.Location = New System.Drawing.Point(168, 24)
        Me.lbl_hba1c.Name = "lbl_hba1c"
        Me.lbl_hba1c.Size = New System.Drawing.Size(128, 16)
        Me.lbl_hba1c.TabIndex = 50
        Me.lbl_hba1c.Text = "lbl_hba1c"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(8, 90)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(144, 16)
        Me.Label25.TabIndex = 46
        Me.Label25.Text = "Blutdruck:"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(8, 68)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(144, 16)
        Me.Label24.TabIndex = 45
        Me.Label24.Text = "Gesamtcholesterin:"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(8, 46)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(136, 16)
        Me.Label23.TabIndex = 44
        Me.Label23.Text = "Fructosamin:"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(8, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(136, 16)
        Me.Label22.TabIndex = 43
        Me.Label22.Text = "HbA1c:"
        '
        'Label26
        '
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(8, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(680, 24)
        Me.Label26.TabIndex = 27
        Me.Label26.Text = "Überschrift"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrintChart
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(696, 720)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Chart1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrintChart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PrintChart"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
