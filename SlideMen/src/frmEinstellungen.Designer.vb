<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEinstellungen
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboStartleiste As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboFavorit1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboFavorit2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboFavorit3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboFavorit4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboFavorit5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboMaßeinheit As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboTerminüberwachung As System.Windows.Forms.ComboBox
    Friend WithEvents chkEinblendfunktion As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSicherungspfad As System.Windows.Forms.TextBox
    Friend WithEvents btnOrdner As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEMailVon As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEMailAn As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEMailBetreff As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtSMTPHost As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtSMTPBenutzer As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboStartleiste = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboFavorit1 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboFavorit2 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboFavorit3 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboFavorit4 = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboFavorit5 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboMaßeinheit = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboTerminüberwachung = New System.Windows.Forms.ComboBox
        Me.chkEinblendfunktion = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSicherungspfad = New System.Windows.Forms.TextBox
        Me.btnOrdner = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtEMailVon = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtEMailAn = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtEMailBetreff = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtSMTPHost = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtSMTPBenutzer = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(24, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(424, 32)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Optionen/Einstellungen"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button4
        '
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(464, 10)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(40, 40)
        Me.Button4.TabIndex = 39
        Me.Button4.TabStop = False
        Me.Button4.Text = "X"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cboStartleiste)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cboFavorit1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cboFavorit2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cboFavorit3)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cboFavorit4)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.cboFavorit5)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.cboMaßeinheit)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cboTerminüberwachung)
        Me.Panel1.Controls.Add(Me.chkEinblendfunktion)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.txtSicherungspfad)
        Me.Panel1.Controls.Add(Me.btnOrdner)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtEMailVon)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtEMailAn)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txtEMailBetreff)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.txtSMTPHost)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txtSMTPBenutzer)
        Me.Panel1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(16, 61)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(488, 496)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 16)
        Me.Label2.Text = "Startleiste:"
        '
        'cboStartleiste
        '
        Me.cboStartleiste.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartleiste.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStartleiste.Items.AddRange(New Object() {"Tagebuch", "Datenaustausch", "Benutzer", "Arzt", "Extras", "Favoriten"})
        Me.cboStartleiste.Location = New System.Drawing.Point(184, 12)
        Me.cboStartleiste.Name = "cboStartleiste"
        Me.cboStartleiste.Size = New System.Drawing.Size(288, 24)
        Me.cboStartleiste.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 16)
        Me.Label3.Text = "Favorit 1:"
        '
        'cboFavorit1
        '
        Me.cboFavorit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFavorit1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFavorit1.Location = New System.Drawing.Point(184, 44)
        Me.cboFavorit1.Name = "cboFavorit1"
        Me.cboFavorit1.Size = New System.Drawing.Size(288, 24)
        Me.cboFavorit1.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 16)
        Me.Label4.Text = "Favorit 2:"
        '
        'cboFavorit2
        '
        Me.cboFavorit2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFavorit2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFavorit2.Location = New System.Drawing.Point(184, 76)
        Me.cboFavorit2.Name = "cboFavorit2"
        Me.cboFavorit2.Size = New System.Drawing.Size(288, 24)
        Me.cboFavorit2.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(168, 16)
        Me.Label5.Text = "Favorit 3:"
        '
        'cboFavorit3
        '
        Me.cboFavorit3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFavorit3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFavorit3.Location = New System.Drawing.Point(184, 108)
        Me.cboFavorit3.Name = "cboFavorit3"
        Me.cboFavorit3.Size = New System.Drawing.Size(288, 24)
        Me.cboFavorit3.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(168, 16)
        Me.Label6.Text = "Favorit 4:"
        '
        'cboFavorit4
        '
        Me.cboFavorit4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFavorit4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFavorit4.Location = New System.Drawing.Point(184, 140)
        Me.cboFavorit4.Name = "cboFavorit4"
        Me.cboFavorit4.Size = New System.Drawing.Size(288, 24)
        Me.cboFavorit4.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(168, 16)
        Me.Label7.Text = "Favorit 5:"
        '
        'cboFavorit5
        '
        Me.cboFavorit5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFavorit5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFavorit5.Location = New System.Drawing.Point(184, 172)
        Me.cboFavorit5.Name = "cboFavorit5"
        Me.cboFavorit5.Size = New System.Drawing.Size(288, 24)
        Me.cboFavorit5.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 208)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(168, 16)
        Me.Label8.Text = "Maßeinheit:"
        '
        'cboMaßeinheit
        '
        Me.cboMaßeinheit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMaßeinheit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMaßeinheit.Items.AddRange(New Object() {"mg/dl", "mmol/l"})
        Me.cboMaßeinheit.Location = New System.Drawing.Point(184, 204)
        Me.cboMaßeinheit.Name = "cboMaßeinheit"
        Me.cboMaßeinheit.Size = New System.Drawing.Size(288, 24)
        Me.cboMaßeinheit.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 240)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(168, 16)
        Me.Label9.Text = "Terminüberwachung:"
        '
        'cboTerminüberwachung
        '
        Me.cboTerminüberwachung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTerminüberwachung.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTerminüberwachung.Items.AddRange(New Object() {"JA", "NEIN"})
        Me.cboTerminüberwachung.Location = New System.Drawing.Point(184, 236)
        Me.cboTerminüberwachung.Name = "cboTerminüberwachung"
        Me.cboTerminüberwachung.Size = New System.Drawing.Size(288, 24)
        Me.cboTerminüberwachung.TabIndex = 7
        '
        'chkEinblendfunktion
        '
        Me.chkEinblendfunktion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEinblendfunktion.Location = New System.Drawing.Point(8, 268)
        Me.chkEinblendfunktion.Name = "chkEinblendfunktion"
        Me.chkEinblendfunktion.Size = New System.Drawing.Size(464, 24)
        Me.chkEinblendfunktion.TabIndex = 8
        Me.chkEinblendfunktion.Text = "Programmfenster beim Start einblenden"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 304)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(168, 16)
        Me.Label10.Text = "Sicherungspfad:"
        '
        'txtSicherungspfad
        '
        Me.txtSicherungspfad.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSicherungspfad.MaxLength = 150
        Me.txtSicherungspfad.Location = New System.Drawing.Point(184, 300)
        Me.txtSicherungspfad.Name = "txtSicherungspfad"
        Me.txtSicherungspfad.Size = New System.Drawing.Size(248, 22)
        Me.txtSicherungspfad.TabIndex = 9
        '
        'btnOrdner
        '
        Me.btnOrdner.Location = New System.Drawing.Point(440, 299)
        Me.btnOrdner.Name = "btnOrdner"
        Me.btnOrdner.Size = New System.Drawing.Size(32, 24)
        Me.btnOrdner.TabIndex = 9
        Me.btnOrdner.Text = "..."
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 336)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(168, 16)
        Me.Label11.Text = "E-Mail von:"
        '
        'txtEMailVon
        '
        Me.txtEMailVon.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEMailVon.MaxLength = 255
        Me.txtEMailVon.Location = New System.Drawing.Point(184, 332)
        Me.txtEMailVon.Name = "txtEMailVon"
        Me.txtEMailVon.Size = New System.Drawing.Size(288, 22)
        Me.txtEMailVon.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 368)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(168, 16)
        Me.Label12.Text = "E-Mail an:"
        '
        'txtEMailAn
        '
        Me.txtEMailAn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEMailAn.MaxLength = 255
        Me.txtEMailAn.Location = New System.Drawing.Point(184, 364)
        Me.txtEMailAn.Name = "txtEMailAn"
        Me.txtEMailAn.Size = New System.Drawing.Size(288, 22)
        Me.txtEMailAn.TabIndex = 11
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 400)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(168, 16)
        Me.Label13.Text = "E-Mail Betreff:"
        '
        'txtEMailBetreff
        '
        Me.txtEMailBetreff.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEMailBetreff.MaxLength = 255
        Me.txtEMailBetreff.Location = New System.Drawing.Point(184, 396)
        Me.txtEMailBetreff.Name = "txtEMailBetreff"
        Me.txtEMailBetreff.Size = New System.Drawing.Size(288, 22)
        Me.txtEMailBetreff.TabIndex = 12
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 432)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(168, 16)
        Me.Label14.Text = "SMTP-Server:"
        '
        'txtSMTPHost
        '
        Me.txtSMTPHost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMTPHost.MaxLength = 255
        Me.txtSMTPHost.Location = New System.Drawing.Point(184, 428)
        Me.txtSMTPHost.Name = "txtSMTPHost"
        Me.txtSMTPHost.Size = New System.Drawing.Size(288, 22)
        Me.txtSMTPHost.TabIndex = 13
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 464)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(168, 16)
        Me.Label15.Text = "SMTP-Benutzer:"
        '
        'txtSMTPBenutzer
        '
        Me.txtSMTPBenutzer.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMTPBenutzer.MaxLength = 255
        Me.txtSMTPBenutzer.Location = New System.Drawing.Point(184, 460)
        Me.txtSMTPBenutzer.Name = "txtSMTPBenutzer"
        Me.txtSMTPBenutzer.Size = New System.Drawing.Size(288, 22)
        Me.txtSMTPBenutzer.TabIndex = 14
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(16, 568)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(488, 48)
        Me.Button2.TabIndex = 40
        Me.Button2.Text = "Einstellungen speichern"
        '
        'frmEinstellungen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(520, 632)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEinstellungen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Optionen/Einstellungen..."
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
