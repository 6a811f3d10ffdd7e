''' <summary>
''' A dialog for entering one food's nutrition values and saving them to Diabetes_Nährwerttabelle,
''' either as a new row or as a change to an existing row. Which of the two happens is decided by
''' the shared flags Update_Lebensmittel and ID_Auswahl. Key filters limit what can be typed into
''' the boxes. Enter or Button2 runs neues_lebensmittel_prüfung, which marks every missing field
''' yellow and, only when none is missing, calls the insert or update routine. Both routines use the
''' shared connection Form1.Mainform.conn: they open it only if it is closed and close it again on
''' success and on error.
''' </summary>
Public Class frmNeuesLebensmittel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared across all instances of the form. Its value is pasted as text into the UPDATE's WHERE
    ''' clause, so it must hold the row's ID before an update is saved.
    ''' </summary>
    Public Shared ID_Auswahl As Integer
    ''' <summary>
    ''' True sends a passing validation to the update path, which closes the form afterwards. False
    ''' inserts a new row and empties the form for the next entry.
    ''' </summary>
    Public Shared Update_Lebensmittel As Boolean

    Private Sub frmNeuesLebensmittel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Class_Daten.abrunden(Me, 0, 0, Me.Width, Me.Height, 20)
        Class_Daten.abrunden(Panel25, 0, 0, Panel25.Width, Panel25.Height, 20)
        ' Product name gets the cursor first, matching where validation puts it back after a
        ' failed check.
        txtProduktnameNeu.Focus()
    End Sub

    Private Sub KeyPress_überwachen(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Escape closes without saving. Enter runs the same check as Button2.
        If e.KeyChar = ChrW(Keys.Escape) Then Me.Close()
        If e.KeyChar = ChrW(Keys.Enter) Then
            Call neues_lebensmittel_prüfung()
        End If
    End Sub

    ''' <summary>
    ''' Background colours are left as they are. The insert path only calls this after a check that
    ''' set every field back to white.
    ''' </summary>
    Public Sub clear()
        txtHerstellernameNeu.Text = ""
        cboProduktartNeu.SelectedIndex = -1
        txtProduktnameNeu.Text = ""
        txtFettNeu.Text = ""
        txtEiweißNeu.Text = ""
        txtKohlenhydrateNeu.Text = ""
        txtkcalNeu.Text = ""
        txtkjNeu.Text = ""
    End Sub

    Public Sub neues_lebensmittel_prüfung()
        ' Every field is checked rather than stopping at the first gap, so all missing fields are
        ' highlighted at once. Example: empty manufacturer plus "," in fat gives a count of 2 and
        ' the warning.
        Dim zähler_fehlende_angaben As Integer = 0

        If txtHerstellernameNeu.Text = "" Then
            txtHerstellernameNeu.BackColor = Color.Yellow
            zähler_fehlende_angaben = zähler_fehlende_angaben + 1
        Else
            txtHerstellernameNeu.BackColor = Color.White
        End If

        If cboProduktartNeu.Text = "" Then
            cboProduktartNeu.BackColor = Color.Yellow
            zähler_fehlende_angaben = zähler_fehlende_angaben + 1
        Else
            cboProduktartNeu.BackColor = Color.White
        End If

        If txtProduktnameNeu.Text = "" Then
            txtProduktnameNeu.BackColor = Color.Yellow
            zähler_fehlende_angaben = zähler_fehlende_angaben + 1
        Else
            txtProduktnameNeu.BackColor = Color.White
        End If

        ' A nutrient field counts as missing unless it holds a number, so a lone comma is marked too.
        If Not IsNumeric(txtFettNeu.Text) Then
            txtFettNeu.BackColor = Color.Yellow
            zähler_fehlende_angaben = zähler_fehlende_angaben + 1
        Else
            txtFettNeu.BackColor = Color.White
        End If

        If Not IsNumeric(txtEiweißNeu.Text) Then
            txtEiweißNeu.BackColor = Color.Yellow
            zähler_fehlende_angaben = zähler_fehlende_angaben + 1
        Else
            txtEiweißNeu.BackColor = Color.White
        End If

        If Not IsNumeric(txtKohlenhydrateNeu.Text) Then
            txtKohlenhydrateNeu.BackColor = Color.Yellow
            zähler_fehlende_angaben = zähler_fehlende_angaben + 1
        Else
            txtKohlenhydrateNeu.BackColor = Color.White
        End If

        If Not IsNumeric(txtkjNeu.Text) Then
            txtkjNeu.BackColor = Color.Yellow
            zähler_fehlende_angaben = zähler_fehlende_angaben + 1
        Else
            txtkjNeu.BackColor = Color.White
        End If

        If Not IsNumeric(txtkcalNeu.Text) Then
            txtkcalNeu.BackColor = Color.Yellow
            zähler_fehlende_angaben = zähler_fehlende_angaben + 1
        Else
            txtkcalNeu.BackColor = Color.White
        End If
        ' Repaints now so the yellow marks are visible while the modal warning is open.
        Me.Refresh()
        ' Only a count of zero saves; otherwise nothing is written and focus returns to the
        ' product name.
        If zähler_fehlende_angaben = 0 Then
            If Update_Lebensmittel = True Then
                Call änderung_lebensmittel_speichern()

            Else
                Call neues_lebensmittel_speichern()
            End If

        Else
            MessageBox.Show("Bitte vervollständigen Sie die fehlenden Angaben", "Fehlende Angaben", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtProduktnameNeu.Focus()
        End If
    End Sub

    Sub neues_lebensmittel_speichern()

        ' OleDb binds "?" placeholders by position, not by parameter name, so the order of the Add
        ' calls below must match this column list.
        Dim Insert_Nährwert As String = "INSERT INTO Diabetes_Nährwerttabelle (Hersteller, Produkt, Fett, Eiweiß, Kohlenhydrate, kcal, kj, Produktart) VALUES (?,?,?,?,?,?,?,?)"
        Dim cmd As New OleDb.OleDbCommand(Insert_Nährwert, Form1.Mainform.conn)

        cmd.Parameters.Add("@p0", OleDb.OleDbType.VarChar, 255, "Hersteller").Value = txtHerstellernameNeu.Text
        cmd.Parameters.Add("@p1", OleDb.OleDbType.VarChar, 255, "Produkt").Value = txtProduktnameNeu.Text
        ' CDec parses with the current culture, and Format rounds to one decimal and returns a
        ' string. Example with a comma-decimal culture: "12,34" becomes 12.34, then "12,3". Input
        ' that passed IsNumeric is expected here.
        cmd.Parameters.Add("@p2", OleDb.OleDbType.Double, 18, "Fett").Value = Format(CDec(txtFettNeu.Text), "####0.0")
        cmd.Parameters.Add("@p3", OleDb.OleDbType.Double, 18, "Eiweiß").Value = Format(CDec(txtEiweißNeu.Text), "####0.0")
        cmd.Parameters.Add("@p4", OleDb.OleDbType.Double, 18, "Kohlenhydrate").Value = Format(CDec(txtKohlenhydrateNeu.Text), "####0.0")
        cmd.Parameters.Add("@p5", OleDb.OleDbType.Double, 18, "kcal").Value = Format(CDec(txtkcalNeu.Text), "####0.0")
        cmd.Parameters.Add("@p6", OleDb.OleDbType.Double, 18, "kj").Value = Format(CDec(txtkjNeu.Text), "####0.0")
        cmd.Parameters.Add("@p7", OleDb.OleDbType.VarChar, 255, "Produktart").Value = cboProduktartNeu.Text
        Try
            ' Opens only when closed, so an already open shared connection is reused; it is closed
            ' again right after the command.
            If Form1.Mainform.conn.State = ConnectionState.Closed Then Form1.Mainform.conn.Open()
            cmd.ExecuteNonQuery()

            If Form1.Mainform.conn.State = ConnectionState.Open Then Form1.Mainform.conn.Close()

            MessageBox.Show("Lebensmittel erfolgreich hinzugefügt", "Neues Lebensmittel", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Empties the boxes so the next food can be typed straight away.
            Call clear()
            Me.Refresh()
            txtProduktnameNeu.Focus()
        Catch ex As Exception

            ' On failure the full exception text is shown, and the inputs stay in place so the
            ' user can retry.
            MessageBox.Show(ex.ToString)
            If Form1.Mainform.conn.State = ConnectionState.Open Then Form1.Mainform.conn.Close()

        End Try

    End Sub

    Sub änderung_lebensmittel_speichern()
        ' Only the row whose ID equals ID_Auswahl is changed; the eight values go through the
        ' positional parameters.
        Dim Update_Nährwert As String = "UPDATE Diabetes_Nährwerttabelle SET Hersteller=?, Produkt=?, Fett=?, Eiweiß=?, Kohlenhydrate=?, kcal=?, kj=?, Produktart=? where " & "ID = " & ID_Auswahl
        Dim cmd As New OleDb.OleDbCommand(Update_Nährwert, Form1.Mainform.conn)

        cmd.Parameters.Add("@p0", OleDb.OleDbType.VarChar, 255, "Hersteller").Value = txtHerstellernameNeu.Text
        cmd.Parameters.Add("@p1", OleDb.OleDbType.VarChar, 255, "Produkt").Value = txtProduktnameNeu.Text
        cmd.Parameters.Add("@p2", OleDb.OleDbType.Double, 18, "Fett").Value = Format(CDec(txtFettNeu.Text), "####0.0")
        cmd.Parameters.Add("@p3", OleDb.OleDbType.Double, 18, "Eiweiß").Value = Format(CDec(txtEiweißNeu.Text), "####0.0")
        cmd.Parameters.Add("@p4", OleDb.OleDbType.Double, 18, "Kohlenhydrate").Value = Format(CDec(txtKohlenhydrateNeu.Text), "####0.0")
        cmd.Parameters.Add("@p5", OleDb.OleDbType.Double, 18, "kcal").Value = Format(CDec(txtkcalNeu.Text), "####0.0")
        cmd.Parameters.Add("@p6", OleDb.OleDbType.Double, 18, "kj").Value = Format(CDec(txtkjNeu.Text), "####0.0")
        cmd.Parameters.Add("@p7", OleDb.OleDbType.VarChar, 255, "Produktart").Value = cboProduktartNeu.Text
        Try
            If Form1.Mainform.conn.State = ConnectionState.Closed Then Form1.Mainform.conn.Open()
            cmd.ExecuteNonQuery()
            If Form1.Mainform.conn.State = ConnectionState.Open Then Form1.Mainform.conn.Close()
            MessageBox.Show("Änderung erfolgreich gespeichert", "Änderung Lebensmittel", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Unlike an insert, a saved change ends the dialog.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            If Form1.Mainform.conn.State = ConnectionState.Open Then Form1.Mainform.conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Allows backspace (8) and digits 48–57 in the nutrient boxes, plus a comma (44) only while
    ''' the box has none yet. Example: in "12," a second comma is swallowed. Every other key is
    ''' discarded via e.Handled.
    ''' </summary>
    Private Sub txtFettNeu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFettNeu.KeyPress, txtEiweißNeu.KeyPress, txtKohlenhydrateNeu.KeyPress, txtkjNeu.KeyPress, txtkcalNeu.KeyPress
        If CType(sender, TextBox).Text.IndexOf(",") = -1 Then
            Select Case Asc(e.KeyChar)

                Case 8, 44, 48 To 57
                Case Else
                    e.Handled = True

            End Select
        Else
            Select Case Asc(e.KeyChar)
                Case 8, 48 To 57
                Case Else
                    e.Handled = True

            End Select
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call neues_lebensmittel_prüfung()
    End Sub

    ''' <summary>
    ''' Draws a 40-pixel strip across the top, shading vertically from white to black; the brush is
    ''' disposed after each paint.
    ''' </summary>
    Private Sub frmNeuesLebensmittel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rectGradient As Rectangle = New Rectangle(0, 0, Me.Width, 40)
        Dim brushGradient As System.Drawing.Drawing2D.LinearGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rectGradient, Color.White, Color.Black, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(brushGradient, rectGradient)
        brushGradient.Dispose()
    End Sub

    Private Sub txtProduktnameNeu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProduktnameNeu.KeyPress, txtHerstellernameNeu.KeyPress
        ' Codes 0–33 (control keys, space and "!") pass, as do the listed ranges. Code 34 ("), 39
        ' ('), 59 (;), 94–96 and 123–128 are discarded for the product and manufacturer names.
        Select Case Asc(e.KeyChar)

            Case 0 To 33
            Case 35 To 38, 40 To 58, 60 To 93, 97 To 122, 129 To 255, 45
            Case Else
                e.Handled = True

        End Select

    End Sub

    Private Sub txtkjNeu_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtkjNeu.LostFocus
        ' An empty kJ box, or one with no number such as a lone comma, leaves kcal untouched.
        If Not IsNumeric(txtkjNeu.Text) Then
            Exit Sub
        Else
            ' Converts kilojoules to kilocalories with factor 0.2388, and CInt rounds to a whole
            ' number. Example: 1000 kJ gives 238.8, shown as 239. Any kcal value typed earlier is
            ' overwritten.
            txtkcalNeu.Text = CInt(CDbl(txtkjNeu.Text) * 0.2388)
        End If
    End Sub
End Class
