''' <summary>
''' Anmeldung: Benutzer auswählen, Passwort gegen den gespeicherten Hash (Benutzerpasswort) prüfen.
''' Ein leeres gespeichertes Passwort verlangt keine Eingabe. Setzt bei Erfolg Class_Daten.UserName.
''' </summary>
Public Class frmBenutzer_wechseln

    Private dtBenutzer As DataTable

    Public Sub New(ByVal Benutzer As DataTable)
        InitializeComponent()
        Form1.Dialog_einrichten(Me)
        dtBenutzer = Benutzer
    End Sub

    Private Sub frmBenutzer_wechseln_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each Zeile As DataRow In dtBenutzer.Rows
            cmbBenutzer.Items.Add(Zeile("BenutzerLoginName"))
        Next
        cmbBenutzer.SelectedIndex = Math.Max(0, cmbBenutzer.Items.IndexOf(Class_Daten.UserName & ""))
    End Sub

    ''' <summary>
    ''' True, wenn das eingegebene Passwort zum gespeicherten Hash passt oder keins gespeichert ist.
    ''' Ein Hash "Salz:Schlüssel" kommt von Passwort_Hash, ein älterer ohne Salz ist ein MD5.
    ''' </summary>
    Public Shared Function Passwort_prüfen(ByVal Gespeichert As Object, ByVal Eingabe As String) As Boolean
        If IsDBNull(Gespeichert) OrElse CStr(Gespeichert) = "" Then Return True
        Dim Teile() As String = CStr(Gespeichert).Split(":"c)
        If Teile.Length = 2 Then Return Class_Daten.Passwort_Hash(Eingabe.Trim, Convert.FromBase64String(Teile(0))) = CStr(Gespeichert)
        Return Class_Daten.MD5FileHash(Eingabe.Trim) = CStr(Gespeichert)
    End Function

    Private Sub btnAnmelden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnmelden.Click
        If Passwort_prüfen(dtBenutzer.Rows(cmbBenutzer.SelectedIndex)("Benutzerpasswort"), txtPasswort.Text) Then
            Class_Daten.UserName = cmbBenutzer.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("Das Passwort ist falsch!", "Anmeldung fehlgeschlagen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPasswort.Text = ""
            txtPasswort.BackColor = Color.Yellow
            txtPasswort.Focus()
        End If
    End Sub

End Class
