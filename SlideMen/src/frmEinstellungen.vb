''' <summary>
''' Einstellungen des angemeldeten Benutzers: Startleiste, die fünf Favoriten, Maßeinheit,
''' Terminüberwachung, Einblendfunktion, Sicherungspfad und die E-Mail-Vorgaben.
''' </summary>
Public Class frmEinstellungen

    ''' <summary>"Leer" und die Funktionsnamen, die Button_Auswahl_Ico_zuweisen kennt.</summary>
    Public Shared ReadOnly Funktionen() As String = {"Leer", "Blutzucker hinzufügen", "Laborwerte hinzufügen", "Sonstiges hinzufügen", _
        "Messwerte importieren", "Datenimport", "Datenexport", "CSV Import", "Benutzer wechseln", "Benutzer hinzufügen", "Benutzer bearbeiten", _
        "Benutzer entfernen", "Arzttermin hinzufügen", "Arzttermine anzeigen", "Arztbericht erstellen", "E-Mail erstellen", _
        "Optionen/Einstellungen", "BE-Tabelle/Berechnung"}

    ''' <summary>Füllt die Felder mit den geladenen Einstellungen (Class_Daten).</summary>
    Public Sub New()
        InitializeComponent()
        Form1.Dialog_einrichten(Me, Panel1, Button4)
        ' The array order ties cboFavoritN to strButtonEigen(N-1), and in Speichern to
        ' EigenerButton_(N-1).
        Dim Favoriten() As ComboBox = {cboFavorit1, cboFavorit2, cboFavorit3, cboFavorit4, cboFavorit5}
        For i As Integer = 0 To 4
            ' Every favourite box gets the full Funktionen list, so index 0 is always "Leer".
            Favoriten(i).Items.AddRange(Funktionen)
            Auswählen(Favoriten(i), Class_Daten.strButtonEigen(i))
        Next
        ' Clamped to 0..5, so a stored 7 selects 5 and -1 selects 0 instead of throwing.
        cboStartleiste.SelectedIndex = Math.Max(0, Math.Min(5, Class_Daten.intStartButtonLeiste))
        Auswählen(cboMaßeinheit, Class_Daten.strMaßeinheit)
        Auswählen(cboTerminüberwachung, Class_Daten.strTerminüberwachung)
        ' Checked only when the stored value is 1; any other value shows unchecked.
        chkEinblendfunktion.Checked = Class_Daten.IntEinblendfunktion = 1
        txtSicherungspfad.Text = Class_Daten.strSicherungsPfad
        txtEMailVon.Text = Class_Daten.EMailAdresseVorgabe(0)
        txtEMailAn.Text = Class_Daten.EMailAdresseVorgabe(1)
        txtEMailBetreff.Text = Class_Daten.EMailAdresseVorgabe(2)
        txtSMTPHost.Text = Class_Daten.SMTP_HostName
        txtSMTPBenutzer.Text = Class_Daten.SMTP_UserName
    End Sub

    Private Shared Sub Auswählen(ByVal Auswahl As ComboBox, ByVal Wert As String)
        ' IndexOf returns -1 for a value that is not in the list or is Nothing; Max turns that
        ' into 0, the first item, which is "Leer" for the favourites.
        Auswahl.SelectedIndex = Math.Max(0, Auswahl.Items.IndexOf(Wert))
    End Sub

    ''' <summary>Speichert alle Felder mit einem UPDATE und lädt den Benutzer mit den neuen Einstellungen neu.</summary>
    Public Sub Speichern()
        ' The values follow the ? placeholders strictly in order, so a new column needs its value
        ' at the same position; the checkbox goes to Tempfeld3 as 1 or 0, the backup path to
        ' Tempfeld2, and the WHERE limits the update to the logged-in user's row.
        Form1.Mainform.Befehl_ausführen("UPDATE Diabetes_Einstellungen_Tabelle SET Startleiste = ?, EigenerButton_0 = ?, EigenerButton_1 = ?, EigenerButton_2 = ?, " & _
            "EigenerButton_3 = ?, EigenerButton_4 = ?, Maßeinheit = ?, Terminüberwachung = ?, Tempfeld3 = ?, Tempfeld2 = ?, EMAIL_Vorgabe_von = ?, " & _
            "EMAIL_Vorgabe_an = ?, EMAIL_Vorgabe_Betreff = ?, SMTP_Host = ?, SMTP_Username = ? WHERE BenutzerLoginName = ?", _
            cboStartleiste.SelectedIndex, cboFavorit1.Text, cboFavorit2.Text, cboFavorit3.Text, cboFavorit4.Text, cboFavorit5.Text, _
            cboMaßeinheit.Text, cboTerminüberwachung.Text, If(chkEinblendfunktion.Checked, 1, 0), txtSicherungspfad.Text.Trim, txtEMailVon.Text.Trim, _
            txtEMailAn.Text.Trim, txtEMailBetreff.Text.Trim, txtSMTPHost.Text.Trim, txtSMTPBenutzer.Text.Trim, Class_Daten.UserName)
        ' Benutzer_laden liest die Einstellungen (Einstellungen_laden) und alle Werte neu.
        Form1.Mainform.Benutzer_laden()
    End Sub

    Private Sub btnOrdner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrdner.Click
        Dim Ordnerwahl As New FolderBrowserDialog
        Ordnerwahl.Description = "Bitte wählen Sie den Ordner für die Datensicherung aus."
        ' Only OK changes the path; cancelling keeps what was there before.
        If Ordnerwahl.ShowDialog() = Windows.Forms.DialogResult.OK Then txtSicherungspfad.Text = Ordnerwahl.SelectedPath
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Saved before the form closes so that Benutzer_laden runs with the new values; the fields
        ' are saved as entered, without further checks.
        Speichern()
        Me.Close()
    End Sub

End Class
