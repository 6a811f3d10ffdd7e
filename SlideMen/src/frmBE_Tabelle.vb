''' <summary>
''' Nährwerttabelle mit "Neu" und "Ändern" (frmNeuesLebensmittel) und der BE-Berechnung für die
''' eingegebene Menge des gewählten Lebensmittels: Kohlenhydrate × Gramm / 100 / 12.
''' </summary>
Public Class frmBE_Tabelle

    Public Sub New()
        InitializeComponent()
        Form1.Dialog_einrichten(Me, Panel1, Button4)
        ' Filled during construction, so the grid already has rows when the form is first shown.
        Lebensmittel_anzeigen()
    End Sub

    Public Sub Lebensmittel_anzeigen()
        ' ID is selected though never shown, so a row from Auswahl still carries it for ID_Auswahl
        ' in Lebensmittel_Dialog.
        dgvNährwerte.DataSource = Form1.Mainform.Tabelle_lesen("Select ID, Produkt, Hersteller, Produktart, Kohlenhydrate, Fett, Eiweiß, kcal, kj from Diabetes_Nährwerttabelle order by Produkt")
    End Sub

    Private Sub dgvNährwerte_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles dgvNährwerte.DataBindingComplete
        ' Runs after every binding, including each time Lebensmittel_anzeigen replaces the
        ' DataSource, so ID stays hidden after a reload.
        dgvNährwerte.Columns("ID").Visible = False
    End Sub

    Private Function Auswahl() As DataRowView
        ' Nothing when the grid has no current row, for example an empty table; BE_berechnen and
        ' Button2_Click test for it.
        If dgvNährwerte.CurrentRow Is Nothing Then Return Nothing
        Return CType(dgvNährwerte.CurrentRow.DataBoundItem, DataRowView)
    End Function

    ''' <summary>Zeigt die BE der eingegebenen Menge des gewählten Lebensmittels; leer ohne Auswahl oder Zahl.</summary>
    Public Sub BE_berechnen() Handles txtGramm.TextChanged, dgvNährwerte.SelectionChanged
        Dim Gramm As Double
        Dim Zahl As Boolean = Double.TryParse(txtGramm.Text, Gramm)
        Dim Zeile As DataRowView = Auswahl()
        ' Blank text stays white, and only text that is non-blank and not a number turns yellow;
        ' TryParse follows the thread culture, which Form1 sets to de-DE on the UI thread, so a
        ' decimal comma is expected.
        txtGramm.BackColor = If(Zahl Or txtGramm.Text.Trim = "", Color.White, Color.Yellow)
        ' Carbohydrates are per 100 g and one BE is 12 g: 60 g per 100 g at 150 g gives 60 × 150 /
        ' 100 / 12 = 7.5 BE.
        lblBE.Text = If(Zahl AndAlso Zeile IsNot Nothing, Format(CDbl(Zeile("Kohlenhydrate")) * Gramm / 100 / 12, "0.0") & " BE", "")
    End Sub

    ''' <summary>
    ''' frmNeuesLebensmittel für ein neues Lebensmittel oder, mit Ändern, für das gewählte: dann mit
    ''' Update_Lebensmittel, ID_Auswahl und den Werten der Zeile in den Feldern.
    ''' </summary>
    Public Function Lebensmittel_Dialog(ByVal Ändern As Boolean) As frmNeuesLebensmittel
        ' Set on frmNeuesLebensmittel itself, not on Dialog, and before the instance is created.
        frmNeuesLebensmittel.Update_Lebensmittel = Ändern
        Dim Dialog As New frmNeuesLebensmittel
        If Ändern Then
            Dim Zeile As DataRowView = Auswahl()
            ' Zeile must not be Nothing here; Button2_Click checks for a selection before asking
            ' for edit mode.
            frmNeuesLebensmittel.ID_Auswahl = CInt(Zeile("ID"))
            Dialog.Label1.Text = "Lebensmittel ändern"
            ' & "" turns a DBNull Produktart into an empty string.
            Dialog.cboProduktartNeu.SelectedItem = Zeile("Produktart") & ""
            Form1.Felder_füllen(Zeile, New Control() {Dialog.txtHerstellernameNeu, Dialog.txtProduktnameNeu, Dialog.txtFettNeu, Dialog.txtEiweißNeu, Dialog.txtKohlenhydrateNeu, Dialog.txtkcalNeu, Dialog.txtkjNeu}, _
                                New String() {"Hersteller", "Produkt", "Fett", "Eiweiß", "Kohlenhydrate", "kcal", "kj"})
        End If
        Return Dialog
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, Button3.Click
        If sender Is Button3 AndAlso Auswahl() Is Nothing Then
            MessageBox.Show("Bitte wählen Sie zuerst ein Lebensmittel aus.", "Kein Lebensmittel gewählt", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Button3 opens edit mode and Button2 opens new mode; ShowDialog blocks until the dialog
        ' closes.
        Lebensmittel_Dialog(sender Is Button3).ShowDialog(Me)
        ' Reset after the modal dialog closes so the flag does not stay True after an edit.
        frmNeuesLebensmittel.Update_Lebensmittel = False
        ' Reloaded so that added or changed rows appear.
        Lebensmittel_anzeigen()
    End Sub

End Class
