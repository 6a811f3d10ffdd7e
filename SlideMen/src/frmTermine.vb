''' <summary>
''' Arzttermine des Benutzers: Liste, neuer Termin (Datum, Uhrzeit, Erinnerung, Bezeichnung) und
''' "Erledigt" für den gewählten Termin. Die Erinnerung ist der Index der Stufen von
''' Class_Terminüberwachung (0 keine, 1 bis 7 Minuten, 8 bis 22 Tage vorher).
''' </summary>
Public Class frmTermine

    Public Sub New()
        InitializeComponent()
        Form1.Dialog_einrichten(Me, Panel1, Button4)
        ' One item per entry of strZeitwert, so a combo index equals a reminder stage, and
        ' Termin_hinzufügen stores SelectedIndex directly.
        For i As Integer = 0 To Class_Terminüberwachung.strZeitwert.Length - 1
            cboErinnerung.Items.Add(Erinnerung_Text(i))
        Next
        cboErinnerung.SelectedIndex = 0
        Termine_anzeigen()
    End Sub

    ''' <summary>Text einer Erinnerungsstufe, aus Minuten_Erinnerung und Tage_Erinnerung.</summary>
    Public Shared Function Erinnerung_Text(ByVal Index As Integer) As String
        ' Both arrays are read with the same index. Minutes take precedence over days below.
        Dim Minuten As Integer = Class_Terminüberwachung.Minuten_Erinnerung(Index)
        Dim Tage As Integer = Class_Terminüberwachung.Tage_Erinnerung(Index)
        ' Integer division drops any remainder: 60 gives "1 Stunde vorher" and 120 gives "2
        ' Stunden vorher".
        If Minuten >= 60 Then Return Minuten \ 60 & If(Minuten = 60, " Stunde", " Stunden") & " vorher"
        If Minuten > 0 Then Return Minuten & " Minuten vorher"
        ' A stage with 0 minutes and 0 days falls through to "Keine Erinnerung".
        If Tage > 0 Then Return Tage & If(Tage = 1, " Tag", " Tage") & " vorher"
        Return "Keine Erinnerung"
    End Function

    Public Sub Termine_anzeigen()
        Dim dtTermine As DataTable = Form1.Mainform.Tabelle_lesen("Select ID, Datum_Beginn as Datum, Uhrzeit_Beginn as Uhrzeit, Bezeichnung, Erinnerung as Stufe, Status from Diabetes_Termine_Tabelle where BenutzerLoginName = ? order by Datum_Beginn, Uhrzeit_Beginn", Class_Daten.UserName)
        ' A text column computed from Stufe, so the grid shows readable reminders while the
        ' numeric stage stays in the hidden column.
        dtTermine.Columns.Add("Erinnerung")
        For Each Zeile As DataRow In dtTermine.Rows
            Zeile("Erinnerung") = Erinnerung_Text(CInt(Zeile("Stufe")))
        Next
        ' Rebinding raises DataBindingComplete, which reapplies the column settings after every
        ' reload.
        dgvTermine.DataSource = dtTermine
    End Sub

    ''' <summary>Die Spalten entstehen erst mit der Bindung: ID und Stufe ausblenden, Datum ohne Uhrzeit.</summary>
    Private Sub dgvTermine_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles dgvTermine.DataBindingComplete
        dgvTermine.Columns("ID").Visible = False
        dgvTermine.Columns("Stufe").Visible = False
        dgvTermine.Columns("Datum").DefaultCellStyle.Format = "dd.MM.yyyy"
    End Sub

    ''' <summary>Fügt den Termin aus der Eingabezeile ein; ohne Bezeichnung gelb markiert und False.</summary>
    Public Function Termin_hinzufügen() As Boolean
        If txtBezeichnung.Text.Trim = "" Then
            txtBezeichnung.BackColor = Color.Yellow
            MessageBox.Show("Bitte geben Sie eine Bezeichnung für den Termin ein.", "Fehlende Angaben", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtBezeichnung.Focus()
            Return False
        End If
        txtBezeichnung.BackColor = Color.White
        ' The date is stored without a time part and the time as "HH:mm" text. Status always
        ' starts as "Offen".
        Form1.Mainform.Befehl_ausführen("INSERT INTO Diabetes_Termine_Tabelle (BenutzerLoginName, Datum_Beginn, Uhrzeit_Beginn, Erinnerung, Status, Bezeichnung) VALUES (?,?,?,?,?,?)", _
                                        Class_Daten.UserName, dtpDatum.Value.Date, Format(dtpUhrzeit.Value, "HH:mm"), cboErinnerung.SelectedIndex, "Offen", txtBezeichnung.Text.Trim)
        ' Only the description is cleared, so date, time and reminder stay set for the next entry.
        txtBezeichnung.Text = ""
        Termine_anzeigen()
        Return True
    End Function

    ''' <summary>Setzt den Status des gewählten Termins auf "Erledigt".</summary>
    Public Sub Termin_erledigt()
        ' CurrentRow is Nothing, for example, when the list is empty.
        If dgvTermine.CurrentRow Is Nothing Then
            MessageBox.Show("Bitte wählen Sie zuerst einen Termin aus.", "Kein Termin gewählt", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The ID is read from the bound DataRowView because the ID column is hidden in the grid
        ' but still part of the row.
        Form1.Mainform.Befehl_ausführen("UPDATE Diabetes_Termine_Tabelle SET Status = ? WHERE ID = ?", "Erledigt", CType(dgvTermine.CurrentRow.DataBoundItem, DataRowView)("ID"))
        Termine_anzeigen()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Termin_hinzufügen()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Termin_erledigt()
    End Sub

End Class
