Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Public Class frmNeuerBenutzer

    ''' <summary>Bearbeitungsmodus: Felder aus der Zeile des angemeldeten Benutzers, UPDATE statt INSERT, keine Einstellungen.</summary>
    Public Shared Benutzer_bearbeiten As Boolean
    ''' <summary>
    ''' Holds the stored password column read by Benutzer_anzeigen. When both password boxes are
    ''' left empty on save, this value is written back unchanged, so editing keeps the old password.
    ''' For a new user it stays at its initial value.
    ''' </summary>
    Dim strPasswort_gespeichert As String = ""

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#Region " Methods "

    ''' <summary>
    ''' Defaults are set first and edit mode overwrites them afterwards. The defaults are first list
    ''' entries, today's date and freshly loaded insulin lists.
    ''' </summary>
    Private Sub NeuerBenutzer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'Abrunden der Ecken
        abrunden(Me, 0, 0, Me.Width, Me.Height, 20)
        abrunden(Panel2, 0, 0, Panel2.Width, Panel2.Height, 20)

        ' Preselecting the first entries means gender (ComboBox1) and diabetes type (ComboBox2)
        ' are never empty when the save command reads their Text.
        ComboBox1.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0

        ' Pads a one-digit day with a leading zero, e.g. day 7 gives "07" while day 15 stays "15".
        ' The three combos are later joined as day.month.year in Neuen_Benutzer_speichern.
        If System.DateTime.Now.Day.ToString.Length = 1 Then
            ComboBox3.Text = "0" & System.DateTime.Now.Day
        Else
            ComboBox3.Text = System.DateTime.Now.Day
        End If

        ' Same padding for the month, e.g. March gives "03".
        If System.DateTime.Now.Month.ToString.Length = 1 Then
            ComboBox4.Text = "0" & System.DateTime.Now.Month
        Else
            ComboBox4.Text = System.DateTime.Now.Month
        End If


        ' The year already has four digits, so it needs no padding.
        ComboBox5.Text = System.DateTime.Now.Year

        Insulinsorten_einlesen()
        ' Runs last so the stored values replace today's date and the first-entry selections set
        ' above.
        If Benutzer_bearbeiten Then Benutzer_anzeigen()

    End Sub ' NeuerBenutzer_Load

    ''' <summary>Füllt die Felder aus der Zeile des angemeldeten Benutzers; der Benutzername bleibt fest.</summary>
    Sub Benutzer_anzeigen()
        ' Takes the first row whose login equals the current UserName. A row for that user must
        ' exist, because Rows(0) on an empty result throws.
        Dim Zeile As DataRow = Form1.Mainform.Tabelle_lesen("Select * from Diabetes_Persoenliche_Daten_Tabelle where BenutzerLoginName = ?", UserName).Rows(0)
        Label18.Text = "Benutzer bearbeiten"
        txtBenutzername.Text = UserName
        txtBenutzername.ReadOnly = True
        ' Felder and Spalten line up index for index, with 11 entries each, e.g. ComboBox1 with
        ' Geschlecht and txtZielwert with Zielwert_2. Adding a field means adding to both arrays
        ' at the same position.
        Dim Felder() As Control = {txtVorname, txtNachname, ComboBox1, ComboBox2, ComboBoxInsulin1, ComboBoxInsulin2, ComboBoxInsulin3, txtTabletten, txtTabletten_2, txtTabletten_3, txtZielwert}
        Dim Spalten() As String = {"Benutzer_Vorname", "Benutzer_Nachname", "Geschlecht", "Diabetes_Typ", "Bezeichnung_Normalinsulin", "Bezeichnung_Verzoegerunginsulin", _
                                   "Bezeichnug_weiteres_Insulin", "Tabletten", "Tabletten_2", "Tabletten_3", "Zielwert_2"}
        Form1.Felder_füllen(Zeile, Felder, Spalten)
        ' A height of 0 is what the save path stores when none was chosen, so the combo then keeps
        ' its default text. Appending "" turns a DBNull into an empty string instead of throwing.
        If Zeile("Groesse") & "" <> "0" Then ComboBoxGroesse.Text = Zeile("Groesse") & ""
        ' Splits the stored date into the same two-digit day, two-digit month and four-digit year
        ' the save path rejoins. For example, 3 March 1980 gives "03", "03" and "1980".
        If Not IsDBNull(Zeile("Geburtsdatum")) Then
            ComboBox3.Text = Format(Zeile("Geburtsdatum"), "dd")
            ComboBox4.Text = Format(Zeile("Geburtsdatum"), "MM")
            ComboBox5.Text = Format(Zeile("Geburtsdatum"), "yyyy")
        End If
        ' Appending "" turns a DBNull password into an empty string.
        strPasswort_gespeichert = Zeile("Benutzerpasswort") & ""
    End Sub


    ''' <summary>
    ''' Sorts insulin names into three lists by the number in column 1 (1, 2 or 3). The displayed
    ''' name comes from column 2, and rows with any other number are skipped. Clearing first keeps
    ''' repeated calls from duplicating entries.
    ''' </summary>
    Public Sub Insulinsorten_einlesen()

        Dim ds_insulin As DataSet = Class_DB_Connection.Insulinsorten

        ComboBoxInsulin1.Items.Clear()
        ComboBoxInsulin2.Items.Clear()
        ComboBoxInsulin3.Items.Clear()

        ' Counts from 1 and indexes with i - 1, so an empty table runs no iterations and leaves
        ' all three lists empty.
        For i As Integer = 1 To ds_insulin.Tables(0).Rows.Count
            Select Case ds_insulin.Tables(0).Rows(i - 1)(1)
                Case 1
                    ComboBoxInsulin1.Items.Add(ds_insulin.Tables(0).Rows(i - 1)(2))
                Case 2
                    ComboBoxInsulin2.Items.Add(ds_insulin.Tables(0).Rows(i - 1)(2))
                Case 3
                    ComboBoxInsulin3.Items.Add(ds_insulin.Tables(0).Rows(i - 1)(2))
            End Select
        Next

    End Sub

    ''' <summary>
    ''' The save button is enabled only while username, first name and last name are all non-empty.
    ''' The texts are not trimmed, so a lone space counts as filled.
    ''' </summary>
    Private Sub Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBenutzername.TextChanged, txtVorname.TextChanged, txtNachname.TextChanged

        If txtBenutzername.Text <> "" And txtVorname.Text <> "" And txtNachname.Text <> "" Then
            Button2.Enabled = True
        Else
            Button2.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Escape closes without saving. Enter saves only when Button2 is enabled, so it has the same
    ''' precondition as clicking the button.
    ''' </summary>
    Private Sub Prüfung_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then
            Me.Close()
        End If

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            If Me.Button2.Enabled = True Then
                Neuen_Benutzer_speichern()
            End If
        End If


    End Sub ' Prüfung_KeyPress

    ''' <summary>
    ''' Validates in a fixed order: duplicate name (new users only), then birth date, then password
    ''' match. Each failure returns before any database access. A valid entry runs one transaction:
    ''' the user row, then optional measurement rows, then a settings row for new users only.
    ''' </summary>
    Sub Neuen_Benutzer_speichern()

        ' Username_prüfen returns False when the name is taken. In edit mode the check is skipped
        ' because the user's own name would always be found.
        If Username_prüfen(txtBenutzername.Text.Trim) = False And Not Benutzer_bearbeiten Then
            MessageBox.Show("Benutzername ist schon vergeben!", "Doppelter Benutzername", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            txtBenutzername.Focus()
        Else


            '=========================== Geburtsdatum umwandeln 
            Dim n_geburtsdatum As String = ComboBox3.Text & "." & ComboBox4.Text & "." & ComboBox5.Text
            ' Rejects day/month/year combinations that are not a real date, such as 31.02.1990.
            ' The form stays open with focus on the day combo.
            If IsDate(n_geburtsdatum) = False Then
                MessageBox.Show("Kein gültiges Geburtsdatum eingegeben", "Ungültiges Geburtsdatum", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                ComboBox3.Focus()
                Exit Sub
            End If

            ' Compares the trimmed texts. Two empty boxes count as a match and lead to the
            ' stored-password branch below. On a mismatch both boxes are cleared and marked
            ' yellow.
            If txtpasswort_1.Text.Trim <> txtpasswort_2.Text.Trim Then
                MessageBox.Show("Passwortwiederholung stimmt nicht mit dem Passwort überein!", "Fehler bei Passwortwiederholung", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                txtpasswort_1.Text = ""
                txtpasswort_1.BackColor = Color.Yellow
                txtpasswort_2.Text = ""
                txtpasswort_2.BackColor = Color.Yellow
                Exit Sub
            End If
            '=========================== Geburtsdatum umgewandelt

            Dim cmd As OleDbCommand
            Dim gewicht As String

            '========== Start Benutzerdaten des neuen Benutzers eintragen
            Dim p_groesse As Integer

            ' The placeholder text or an empty box gives 0. Otherwise TryParse gives e.g. 178 for
            ' "178" and leaves 0 for text that is not a whole number.
            If ComboBoxGroesse.Text.Trim = "Auswählen/Eingeben" Or ComboBoxGroesse.Text.Trim = "" Then
                p_groesse = 0
            Else
                Integer.TryParse(ComboBoxGroesse.Text.Trim, p_groesse)
            End If

            ' The wait cursor is reset both after a successful commit and in the Catch block.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim benutzer_Cmd = "INSERT INTO Diabetes_Persoenliche_Daten_Tabelle " _
                & "(BenutzerLoginName, Benutzerpasswort, Benutzer_Vorname, Benutzer_Nachname, Geburtsdatum, Geschlecht, Groesse, Bezeichnung_Normalinsulin, Bezeichnung_Verzoegerunginsulin, " _
                & "Bezeichnug_weiteres_Insulin, Diabetes_Typ, Tabletten, Zielwert_2, Tabletten_2, Tabletten_3) " _
                & "VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            ' OleDb "?" placeholders are filled by position, not by parameter name. The
            ' Parameters.Add calls below must therefore follow the column order of this text. The
            ' UPDATE has 16 placeholders: the same 15 columns plus the WHERE key.
            If Benutzer_bearbeiten Then benutzer_Cmd = "UPDATE Diabetes_Persoenliche_Daten_Tabelle SET BenutzerLoginName=?, Benutzerpasswort=?, Benutzer_Vorname=?, Benutzer_Nachname=?, Geburtsdatum=?, Geschlecht=?, Groesse=?, " _
                & "Bezeichnung_Normalinsulin=?, Bezeichnung_Verzoegerunginsulin=?, Bezeichnug_weiteres_Insulin=?, Diabetes_Typ=?, Tabletten=?, Zielwert_2=?, Tabletten_2=?, Tabletten_3=? WHERE BenutzerLoginName = ?"

            cmd = New OleDbCommand(benutzer_Cmd, Form1.Mainform.conn)

            cmd.Parameters.Add("@p0", OleDbType.VarChar, 50, "BenutzerLoginName").Value = txtBenutzername.Text.Trim

            ' A non-empty password is stored as the result of Passwort_Hash. An empty one reuses
            ' strPasswort_gespeichert, which in edit mode is the value read from the user's row.
            If txtpasswort_1.Text.Trim <> "" Then
                cmd.Parameters.Add("@p1", OleDbType.VarChar, 50, "Benutzerpasswort").Value = Passwort_Hash(txtpasswort_1.Text.Trim)
            Else
                cmd.Parameters.Add("@p1", OleDbType.VarChar, 50, "Benutzerpasswort").Value = strPasswort_gespeichert
            End If

            cmd.Parameters.Add("@p2", OleDbType.VarChar, 50, "Benutzer_Vorname").Value = txtVorname.Text.Trim
            cmd.Parameters.Add("@p3", OleDbType.VarChar, 50, "Benutzer_Nachname").Value = txtNachname.Text.Trim
            ' CDate parses the validated string and Format rewrites it as "dd.MM.yyyy" text for
            ' the DBDate parameter.
            cmd.Parameters.Add("@p4", OleDbType.DBDate, 10, "Geburtsdatum").Value = Format(CDate(n_geburtsdatum), "dd.MM.yyyy")
            cmd.Parameters.Add("@p5", OleDbType.VarChar, 50, "Geschlecht").Value = ComboBox1.Text.Trim
            cmd.Parameters.Add("@p6", OleDbType.Integer, 8, "Groesse").Value = p_groesse
            cmd.Parameters.Add("@p7", OleDbType.VarChar, 50, "Bezeichnung_Normalinsulin").Value = ComboBoxInsulin1.Text
            cmd.Parameters.Add("@p8", OleDbType.VarChar, 50, "Bezeichnung_Verzoegerunginsulin").Value = ComboBoxInsulin2.Text
            cmd.Parameters.Add("@p9", OleDbType.VarChar, 50, "Bezeichnug_weiteres_Insulin").Value = ComboBoxInsulin3.Text
            cmd.Parameters.Add("@p10", OleDbType.VarChar, 50, "Diabetes_Typ").Value = ComboBox2.Text
            cmd.Parameters.Add("@p11", OleDbType.VarChar, 50, "Tabletten").Value = txtTabletten.Text.Trim

            ' TryParse with a literal only tests the text. Anything that is not a whole number,
            ' including an empty box, stores 120, while "100" stores 100.
            If Not Integer.TryParse(txtZielwert.Text, 0) Then
                cmd.Parameters.Add("@p12", OleDbType.Integer, 8, "Zielwert_2").Value = 120
            Else
                cmd.Parameters.Add("@p12", OleDbType.Integer, 8, "Zielwert_2").Value = CInt(txtZielwert.Text)
            End If

            cmd.Parameters.Add("@p13", OleDbType.VarChar, 50, "Tabletten_2").Value = txtTabletten_2.Text.Trim
            cmd.Parameters.Add("@p14", OleDbType.VarChar, 50, "Tabletten_3").Value = txtTabletten_3.Text.Trim
            ' Added last because the WHERE placeholder is the 16th. It uses the login from before
            ' the edit, and the username box is read-only in edit mode.
            If Benutzer_bearbeiten Then cmd.Parameters.Add("@p15", OleDbType.VarChar, 50, "BenutzerLoginName").Value = UserName

            Try
                ' Opens the shared connection only if it is closed. It is closed again after the
                ' commit or in the Catch block.
                If Form1.Mainform.conn.State = ConnectionState.Closed Then Form1.Mainform.conn.Open()
                ' Alle Zeilen des Benutzers oder keine: schlägt ein Schritt fehl, schließt der Catch die
                ' Verbindung und verwirft damit die Transaktion.
                Dim Transaktion As OleDbTransaction = Form1.Mainform.conn.BeginTransaction()
                cmd.Transaction = Transaktion
                cmd.ExecuteNonQuery()

                ' A weight row is written only when something other than the placeholder was
                ' entered. CDec parses the text with the current culture. Format keeps one decimal
                ' place, e.g. 72 becomes 72.0 using the culture's decimal separator.
                If ComboBoxGewicht.Text.Trim <> "Auswählen/Eingeben" And ComboBoxGewicht.Text.Trim <> "" Then
                    '============================================================================

                    gewicht = "INSERT INTO Diabetes_Gewichts_Tabelle " _
                        & "(BenutzerLoginName, Datum, Gewicht) " _
                        & "VALUES (?,?,?)"
                    cmd = New OleDbCommand(gewicht, Form1.Mainform.conn, Transaktion)

                    cmd.Parameters.Add("@p0", OleDbType.VarChar, 50, "BenutzerLoginName").Value = txtBenutzername.Text.Trim
                    ' All measurement rows entered here are dated with today's short date, not the
                    ' birth date or any other field.
                    cmd.Parameters.Add("@p1", OleDbType.DBDate, 10, "Datum").Value = System.DateTime.Now.ToShortDateString
                    cmd.Parameters.Add("@p2", OleDbType.Double, 18, "Gewicht").Value = Format(CDec(ComboBoxGewicht.Text.Trim), "####0.0")

                    cmd.ExecuteNonQuery()
                    '============================================================================
                End If
                '--------- Insert Cholesterin
                If txtGesamtCholesterin.Text.Trim <> "" Then
                    Dim cholesterin As String = "INSERT INTO Diabetes_Cholesterin_Tabelle " _
                    & "(BenutzerLoginName, Datum, Gesamtcholesterin) " _
                    & "VALUES (?,?,?)"
                    cmd = New OleDbCommand(cholesterin, Form1.Mainform.conn, Transaktion)

                    cmd.Parameters.Add("@p0", OleDbType.VarChar, 50, "BenutzerLoginName").Value = txtBenutzername.Text.Trim
                    cmd.Parameters.Add("@p1", OleDbType.DBDate, 10, "Datum").Value = System.DateTime.Now.ToShortDateString
                    cmd.Parameters.Add("@p2", OleDbType.Integer, 8, "Gesamtcholesterin").Value = txtGesamtCholesterin.Text.Trim

                    cmd.ExecuteNonQuery()
                End If
                '--------- Insert Blutdruck
                If txtBlutdruck_1.Text.Trim <> "" And txtBlutdruck_2.Text.Trim <> "" Then
                    Dim blutdruck As String = "INSERT INTO Diabetes_Blutdruck_Tabelle " _
                    & "(BenutzerLoginName, Datum, Blutdruck_1, Blutdruck_2) " _
                    & "VALUES (?,?,?,?)"
                    cmd = New OleDbCommand(blutdruck, Form1.Mainform.conn, Transaktion)

                    cmd.Parameters.Add("@p0", OleDbType.VarChar, 50, "BenutzerLoginName").Value = txtBenutzername.Text.Trim
                    cmd.Parameters.Add("@p1", OleDbType.DBDate, 10, "Datum").Value = System.DateTime.Now.ToShortDateString
                    cmd.Parameters.Add("@p2", OleDbType.Integer, 8, "Blutdruck_1").Value = txtBlutdruck_1.Text.Trim
                    cmd.Parameters.Add("@p3", OleDbType.Integer, 8, "Blutdruck_2").Value = txtBlutdruck_2.Text.Trim

                    cmd.ExecuteNonQuery()
                End If
                '--------- Insert HbA1c
                If txthab1c.Text.Trim <> "" Then
                    Dim hba1c As String = "INSERT INTO Diabetes_Hba1c_Tabelle " _
                    & "(BenutzerLoginName, Datum, Hba1c) " _
                    & "VALUES (?,?,?)"
                    cmd = New OleDbCommand(hba1c, Form1.Mainform.conn, Transaktion)

                    cmd.Parameters.Add("@p0", OleDbType.VarChar, 50, "BenutzerLoginName").Value = txtBenutzername.Text.Trim
                    cmd.Parameters.Add("@p1", OleDbType.DBDate, 10, "Datum").Value = System.DateTime.Now.ToShortDateString
                    cmd.Parameters.Add("@p2", OleDbType.Double, 18, "Hba1c").Value = Format(CDec(txthab1c.Text.Trim), "####0.0")

                    cmd.ExecuteNonQuery()
                End If

                '========== Ende Benutzerdaten des neuen Benutzers eingetragen

                '================= Start Einstellungstabelle aktivieren
                'Insert into Einstellungstabelle
                Dim einstellung_Cmd = "INSERT INTO Diabetes_Einstellungen_Tabelle " _
                    & "(BenutzerLoginName, Startleiste, EigenerButton_0, EigenerButton_1, EigenerButton_2, EigenerButton_3, EigenerButton_4, GhostModus, Maßeinheit, Terminüberwachung,Tempfeld3, Tempfeld2) " _
                    & "VALUES (?,?,?,?,?,?,?,?,?,?,?,?)"
                ' The settings row gets fixed defaults: empty custom buttons ("Leer"), mg/dl as
                ' the unit, and appointment monitoring set to "JA".
                cmd = New OleDbCommand(einstellung_Cmd, Form1.Mainform.conn, Transaktion)
                ' @Feldbezeichnung=max Länge des Wertes
                cmd.Parameters.Add("@p0", OleDbType.VarChar, 50, "BenutzerLoginName").Value = txtBenutzername.Text.Trim
                cmd.Parameters.Add("@p1", OleDbType.Integer, 8, "Startleiste").Value = 0
                cmd.Parameters.Add("@p2", OleDbType.VarChar, 100, "EigenerButton_0").Value = "Leer"
                cmd.Parameters.Add("@p3", OleDbType.VarChar, 100, "EigenerButton_1").Value = "Leer"
                cmd.Parameters.Add("@p4", OleDbType.VarChar, 100, "EigenerButton_2").Value = "Leer"
                cmd.Parameters.Add("@p5", OleDbType.VarChar, 100, "EigenerButton_3").Value = "Leer"
                cmd.Parameters.Add("@p6", OleDbType.VarChar, 100, "EigenerButton_4").Value = "Leer"
                cmd.Parameters.Add("@p7", OleDbType.Integer, 8, "GhostModus").Value = 0
                cmd.Parameters.Add("@p8", OleDbType.VarChar, 10, "Maßeinheit").Value = "mg/dl"
                cmd.Parameters.Add("@p9", OleDbType.VarChar, 5, "Terminüberwachung").Value = "JA"
                cmd.Parameters.Add("@p10", OleDbType.Integer, 8, "Tempfeld3").Value = 1
                cmd.Parameters.Add("@p11", OleDbType.VarChar, 150, "Tempfeld2").Value = "C:\VeldaRio\SugarBook4\"

                ' In edit mode the settings command is built but never run, so existing settings
                ' stay as they are. The Commit then covers the UPDATE plus any measurement
                ' inserts.
                If Not Benutzer_bearbeiten Then cmd.ExecuteNonQuery()
                Transaktion.Commit()

                If Form1.Mainform.conn.State = ConnectionState.Open Then Form1.Mainform.conn.Close()

                System.Windows.Forms.Cursor.Current = Cursors.Default

                '================= Ende Einstellungstabelle aktivieren

                UserName = txtBenutzername.Text.Trim

                ' UserName was set just before closing, so after a save the new or edited user
                ' becomes the current user.
                Me.Close()

            Catch ex As Exception
                ' On any failure the cursor is reset, the message is shown and the connection is
                ' closed. The form stays open with its input so the user can correct it.
                System.Windows.Forms.Cursor.Current = Cursors.Default
                MessageBox.Show(ex.Message)
                If Form1.Mainform.conn.State = ConnectionState.Open Then Form1.Mainform.conn.Close()
            End Try

        End If

    End Sub 'Neuen_Benutzer_speichern

    ''' <summary>
    ''' A second handler on txtBenutzername.TextChanged with the same test as Name_TextChanged. Both
    ''' run on each change and set the same enabled state.
    ''' </summary>
    Private Sub txtBenutzername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBenutzername.TextChanged

        If txtBenutzername.Text <> "" And txtVorname.Text <> "" And txtNachname.Text <> "" Then
            Button2.Enabled = True
        Else
            Button2.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Allows digits (48–57), backspace (8) and the comma (44). The comma is allowed only while the
    ''' text has none, so at most one decimal comma can be typed and a dot is always rejected.
    ''' </summary>
    Private Sub ComboBoxGewicht_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBoxGewicht.KeyPress

        If ComboBoxGewicht.Text.IndexOf(",") = -1 Then
            Select Case Asc(e.KeyChar)
                Case 44, 48 To 57, 8
                    ' erlaube Eingabe der Ziffern 0 bis 9, des Backspace und des Kommas
                    ' Der Backspace wird von VB automatisch in e.KeyChar angeliefert,
                    ' weil er die VbKeyBack Konstante besitzt
                Case Else
                    e.Handled = True ' Kopie der KeyDown Eigenschaft (Taste unterdrücken)
            End Select
        Else
            Select Case Asc(e.KeyChar)
                Case 48 To 57, 8
                    ' erlaube Eingabe der Ziffern 0 bis 9 und des Backspace
                    ' Der Backspace wird von VB automatisch in e.KeyChar angeliefert,
                    ' weil er die VbKeyBack Konstante besitzt
                Case Else
                    e.Handled = True ' Kopie der KeyDown Eigenschaft (Taste unterdrücken)
            End Select
        End If

    End Sub ' ComboBoxGewicht_KeyPress


    ''' <summary>
    ''' Shared whole-number filter: only digits and backspace pass. Every other key, including the
    ''' comma, is suppressed in these fields.
    ''' </summary>
    Private Sub txtBlutdruck_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBlutdruck_1.KeyPress, txtBlutdruck_2.KeyPress, txtGesamtCholesterin.KeyPress, txtZielwert.KeyPress, ComboBoxGroesse.KeyPress


        Select Case Asc(e.KeyChar)
            Case 48 To 57, 8
                ' erlaube Eingabe der Ziffern 0 bis 9 und des Backspace
                ' Der Backspace wird von VB automatisch in e.KeyChar angeliefert,
                ' weil er die VbKeyBack Konstante besitzt
            Case Else
                e.Handled = True ' Kopie der KeyDown Eigenschaft (Taste unterdrücken)
        End Select

    End Sub ' txtBlutdruck_1_KeyPress


    ''' <summary>
    ''' Same one-comma decimal filter as the weight combo.
    ''' </summary>
    Private Sub txthab1c_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txthab1c.KeyPress

        If txthab1c.Text.IndexOf(",") = -1 Then
            Select Case Asc(e.KeyChar)
                Case 44, 48 To 57, 8
                    ' erlaube Eingabe der Ziffern 0 bis 9, des Backspace und des Kommas
                    ' Der Backspace wird von VB automatisch in e.KeyChar angeliefert,
                    ' weil er die VbKeyBack Konstante besitzt
                Case Else
                    e.Handled = True ' Kopie der KeyDown Eigenschaft (Taste unterdrücken)
            End Select
        Else
            Select Case Asc(e.KeyChar)
                Case 48 To 57, 8
                    ' erlaube Eingabe der Ziffern 0 bis 9 und des Backspace
                    ' Der Backspace wird von VB automatisch in e.KeyChar angeliefert,
                    ' weil er die VbKeyBack Konstante besitzt
                Case Else
                    e.Handled = True ' Kopie der KeyDown Eigenschaft (Taste unterdrücken)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Asc returns the ANSI code, so umlauts fall into 129–255 and pass. Codes 0–33 let space and
    ''' backspace through.
    ''' </summary>
    Private Sub txtTabletten_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVorname.KeyPress, txtTabletten_3.KeyPress, txtNachname.KeyPress, txtTabletten_2.KeyPress, txtTabletten.KeyPress, txtpasswort_2.KeyPress, txtpasswort_1.KeyPress, txtBenutzername.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 33, 35 To 38, 40 To 58, 60 To 93, 97 To 122, 129 To 255, 45
                ' erlaube Buchstaben, Ziffern, Umlaute und die übrigen Sonderzeichen

            Case Else
                ' " ' ; ^ _ ` { | } ~ werden unterdrückt
                e.Handled = True ' Kopie der KeyDown Eigenschaft (Taste unterdrücken)
        End Select


    End Sub

    ''' <summary>
    ''' Returns True when the name is free. The candidate is lowercased before an exact
    ''' Array.IndexOf search, so "Anna" is looked up as "anna" and matches only an entry stored
    ''' exactly that way.
    ''' </summary>
    Function Username_prüfen(ByVal Name As String) As Boolean
        Dim found As Integer = Array.IndexOf(Class_Daten.arrBenutzer, Name.ToLower)

        If found > -1 Then
            Return False
        Else
            Return True
        End If

    End Function


#End Region


    ''' <summary>
    ''' Closes without saving anything.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Button2 is the save button, enabled only by the TextChanged handlers above.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Neuen_Benutzer_speichern()

    End Sub


    ''' <summary>
    ''' Paints a white-to-black vertical gradient band 40 pixels high across the top on every
    ''' repaint, and disposes the brush each time.
    ''' </summary>
    Private Sub frmNeuerBenutzer_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        'Gradient
        Dim myRect As Rectangle = New Rectangle(0, 0, Me.Width, 40)
        Dim myBrush As Drawing2D.LinearGradientBrush
        myBrush = New Drawing2D.LinearGradientBrush(myRect, Color.White, Color.Black, Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(myBrush, myRect)
        myBrush.Dispose()
    End Sub
End Class
