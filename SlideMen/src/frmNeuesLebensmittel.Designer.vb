<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNeuesLebensmittel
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

    Friend WithEvents txtHerstellernameNeu As System.Windows.Forms.TextBox
    Friend WithEvents cboProduktartNeu As System.Windows.Forms.ComboBox
    Friend WithEvents txtProduktnameNeu As System.Windows.Forms.TextBox
    Friend WithEvents txtFettNeu As System.Windows.Forms.TextBox
    Friend WithEvents txtEiweißNeu As System.Windows.Forms.TextBox
    Friend WithEvents txtKohlenhydrateNeu As System.Windows.Forms.TextBox
    Friend WithEvents txtkjNeu As System.Windows.Forms.TextBox
    Friend WithEvents txtkcalNeu As System.Windows.Forms.TextBox
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmNeuesLebensmittel))
        Me.txtHerstellernameNeu = New System.Windows.Forms.TextBox()
        Me.cboProduktartNeu = New System.Windows.Forms.ComboBox()
        Me.txtProduktnameNeu = New System.Windows.Forms.TextBox()
        Me.txtFettNeu = New System.Windows.Forms.TextBox()
        Me.txtEiweißNeu = New System.Windows.Forms.TextBox()
        Me.txtKohlenhydrateNeu = New System.Windows.Forms.TextBox()
        Me.txtkjNeu = New System.Windows.Forms.TextBox()
        Me.txtkcalNeu = New System.Windows.Forms.TextBox()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel25.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtHerstellernameNeu
        '
        Me.txtHerstellernameNeu.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHerstellernameNeu.Location = New System.Drawing.Point(152, 88)
        Me.txtHerstellernameNeu.MaxLength = 255
        Me.txtHerstellernameNeu.Name = "txtHerstellernameNeu"
        Me.txtHerstellernameNeu.Size = New System.Drawing.Size(232, 22)
        Me.txtHerstellernameNeu.TabIndex = 2
        Me.txtHerstellernameNeu.Text = ""
        '
        'cboProduktartNeu
        '
        Me.cboProduktartNeu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProduktartNeu.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboProduktartNeu.Items.AddRange(New Object() {"Brot oder Brötchen", "Brotaufstrich", "Eigene Kategorie", "Eiskrem", "Fast-Food", "Reis", "Fette/Öle", "Fisch/Meerestiere", "Fleischwaren/Geflügel", "Frischkäse", "Frühstück", "Gemüse", "Getränke", "Getreide/Getreideprodukte", "Hülsenfrüchte/Samen/Nüsse", "Kartoffel Püree", "Ketchup oder Senf", "Knödel", "Milch/Milchprodukte/Eier", "Müsli", "Obst/Obstprodukte", "Pilze", "Pizza und Co.", "Salat-Soßen", "Snacks", "Sonstiges", "Soßen", "Süssigkeiten", "Tiefkühlkost", "Tiefkühlprodukt", "Wurstwaren"})
        Me.cboProduktartNeu.Location = New System.Drawing.Point(152, 48)
        Me.cboProduktartNeu.Name = "cboProduktartNeu"
        Me.cboProduktartNeu.Size = New System.Drawing.Size(232, 24)
        Me.cboProduktartNeu.TabIndex = 1
        '
        'txtProduktnameNeu
        '
        Me.txtProduktnameNeu.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProduktnameNeu.Location = New System.Drawing.Point(152, 8)
        Me.txtProduktnameNeu.MaxLength = 255
        Me.txtProduktnameNeu.Name = "txtProduktnameNeu"
        Me.txtProduktnameNeu.Size = New System.Drawing.Size(232, 22)
        Me.txtProduktnameNeu.TabIndex = 0
        Me.txtProduktnameNeu.Text = ""
        '
        'txtFettNeu
        '
        Me.txtFettNeu.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFettNeu.Location = New System.Drawing.Point(232, 320)
        Me.txtFettNeu.MaxLength = 4
        Me.txtFettNeu.Name = "txtFettNeu"
        Me.txtFettNeu.Size = New System.Drawing.Size(104, 22)
        Me.txtFettNeu.TabIndex = 7
        Me.txtFettNeu.Text = ""
        '
        'txtEiweißNeu
        '
        Me.txtEiweißNeu.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEiweißNeu.Location = New System.Drawing.Point(232, 224)
        Me.txtEiweißNeu.MaxLength = 4
        Me.txtEiweißNeu.Name = "txtEiweißNeu"
        Me.txtEiweißNeu.Size = New System.Drawing.Size(104, 22)
        Me.txtEiweißNeu.TabIndex = 5
        Me.txtEiweißNeu.Text = ""
        '
        'txtKohlenhydrateNeu
        '
        Me.txtKohlenhydrateNeu.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKohlenhydrateNeu.Location = New System.Drawing.Point(232, 272)
        Me.txtKohlenhydrateNeu.MaxLength = 4
        Me.txtKohlenhydrateNeu.Name = "txtKohlenhydrateNeu"
        Me.txtKohlenhydrateNeu.Size = New System.Drawing.Size(104, 22)
        Me.txtKohlenhydrateNeu.TabIndex = 6
        Me.txtKohlenhydrateNeu.Text = ""
        '
        'txtkjNeu
        '
        Me.txtkjNeu.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtkjNeu.Location = New System.Drawing.Point(232, 128)
        Me.txtkjNeu.MaxLength = 5
        Me.txtkjNeu.Name = "txtkjNeu"
        Me.txtkjNeu.Size = New System.Drawing.Size(104, 22)
        Me.txtkjNeu.TabIndex = 3
        Me.txtkjNeu.Text = ""
        '
        'txtkcalNeu
        '
        Me.txtkcalNeu.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtkcalNeu.Location = New System.Drawing.Point(232, 176)
        Me.txtkcalNeu.MaxLength = 5
        Me.txtkcalNeu.Name = "txtkcalNeu"
        Me.txtkcalNeu.Size = New System.Drawing.Size(104, 22)
        Me.txtkcalNeu.TabIndex = 4
        Me.txtkcalNeu.Text = ""
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.Color.White
        Me.Panel25.Controls.Add(Me.Label11)
        Me.Panel25.Controls.Add(Me.Label10)
        Me.Panel25.Controls.Add(Me.Label9)
        Me.Panel25.Controls.Add(Me.Label8)
        Me.Panel25.Controls.Add(Me.Label7)
        Me.Panel25.Controls.Add(Me.Label6)
        Me.Panel25.Controls.Add(Me.Label5)
        Me.Panel25.Controls.Add(Me.Label4)
        Me.Panel25.Controls.Add(Me.Label3)
        Me.Panel25.Controls.Add(Me.Label2)
        Me.Panel25.Controls.Add(Me.txtHerstellernameNeu)
        Me.Panel25.Controls.Add(Me.cboProduktartNeu)
        Me.Panel25.Controls.Add(Me.txtProduktnameNeu)
        Me.Panel25.Controls.Add(Me.txtFettNeu)
        Me.Panel25.Controls.Add(Me.txtEiweißNeu)
        Me.Panel25.Controls.Add(Me.txtKohlenhydrateNeu)
        Me.Panel25.Controls.Add(Me.txtkjNeu)
        Me.Panel25.Controls.Add(Me.txtkcalNeu)
        Me.Panel25.Location = New System.Drawing.Point(16, 61)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(400, 352)
        Me.Panel25.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(344, 180)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 24)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "kcal"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(344, 135)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 24)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "kj"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(184, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Brennwert pro 100 g/100 ml:"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(192, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Brennwert pro 100 g/100 ml:"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 280)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(216, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Kohlenhydrate pro 100 g/100 ml:"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 232)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(168, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Eiweiß pro 100 g/100 ml:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 320)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Fett pro 100 g/100 ml:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Produktname:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Kategorie:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Herstellername:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(24, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(344, 32)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Neues Lebensmittel hinzufügen"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button4
        '
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(376, 10)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(40, 40)
        Me.Button4.TabIndex = 39
        Me.Button4.TabStop = False
        Me.Button4.Text = "X"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(16, 424)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(400, 48)
        Me.Button2.TabIndex = 41
        Me.Button2.Text = "Lebensmittelinformation speichern"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmNeuesLebensmittel
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(432, 488)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Panel25)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNeuesLebensmittel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Neues Lebensmittel hizufügen..."
        Me.Panel25.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
