Option Explicit On 
Imports System.Data.OleDb
''' <summary>
''' This is the entry form for one diary row, holding a reading, up to three insulin doses, three
''' tablet doses, bread units, a note, an activity and a temperature.
''' </summary>
Public Class BZ_Wert_eingeben
    Dim Stundenangabe As String
    Dim Minutenangabe As String
    ''' <summary>Änderungsmodus: die ID des Eintrags, den das Formular lädt und mit UPDATE speichert; 0 legt einen neuen an.</summary>
    Public ID_ändern As Integer

    Public Sub New()
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The reading field's length limit and unit label follow Class_Daten.strMaßeinheit, and the
    ''' date and time start at the current moment.
    ''' </summary>
    Private Sub BZ_Wert_eingeben_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label12.Text = Class_Daten.strMaßeinheit 'Text der Maßeinheit auf dem Label12 anzeigen
        'Die "MaxLength"-Eigenschaft der txtBzWert-Box auf 3 stellen, falls Maßeinheit in der Eigenschafts-
        'Variable "strMaßeinheit" den Wert "mg/dl" enthält - anderenfalls den Wert 4 zuweisen! (mmol)
        If Class_Daten.strMaßeinheit = "mg/dl" Then 'Maßeinheit mg/dl?
            ' Three characters cap mg/dl input at 999.
            txtBzWert.MaxLength = 3 'Bei mg/dl nur drei Zeichen einzutippen                    
        Else 'Maßeinheit mmol/l?
            ' Four characters allow a value such as "13,5".
            txtBzWert.MaxLength = 4 'Bei mmol/l vier Zeichen einzutippen
        End If
        'UDF aufrufen, um die Form und die Panels entsprechend "abzurunden"
        Class_Daten.abrunden(Me, 0, 0, Me.Width, Me.Height, 20)
        Class_Daten.abrunden(Panel25, 0, 0, Panel25.Width, Panel25.Height, 20)
        Class_Daten.abrunden(Panel4, 0, 0, Panel4.Width, Panel4.Height, 20)
        Class_Daten.abrunden(Panel6, 0, 0, Panel6.Width, Panel6.Height, 20)
        Class_Daten.abrunden(Label21, 0, 0, Label21.Width, Label21.Height, 20)
        'Aktuelles Datum festlegen und in DateTimePicker einfügen
        Me.DateTimePicker1.Value = Date.Now
        'Aktuelle Zeit auslesen und die Werte in der "Zeitangabe"-ComboBox anzeigen.
        Stundenangabe = Date.Now.Hour.ToString
        Minutenangabe = Date.Now.Minute.ToString
        'Ist die aktuelle Stunde zweistellig? Falls nein, dann vorne eine 0 einfügen.
        If Stundenangabe.Length > 1 Then    'Aktuelle Stunde ist zweistellig
            ' The hour is padded to two digits to match the items "00" to "23". In a drop-down
            ' list, only text equal to an item selects it.
            ComboBox6.Text = Date.Now.Hour.ToString 'Stundenanzeige
        Else 'Aktuelle Stunde ist nur einstellig
            ComboBox6.Text = "0" & Date.Now.Hour.ToString 'Stundenanzeige
        End If
        'Ist die aktuelle Minute zweistellig? Falls nein, dann vorne eine 0 einfügen.
        If Minutenangabe.Length > 1 Then    'Aktuelle Minute ist zweistellig
            ' The minute is padded the same way to match the items "00" to "59".
            ComboBox7.Text = Date.Now.Minute.ToString 'Minutenanzeige
        Else 'Aktuelle Minute ist nur einstellig
            ComboBox7.Text = "0" & Date.Now.Minute.ToString 'Minutenanzeige
        End If
        'Temperaturanzeige auf den leeren Eintrag einstellen
        Me.ComboBox10.SelectedIndex = 20
        'Hintergrundfarbe der txtBzWert-Textbox auf Farbe "gelb" ändern
        Me.txtBzWert.BackColor = Color.Yellow
        If ID_ändern > 0 Then Eintrag_laden()
        'Fokus auf die txtBzWert-Textbox legen
        Me.txtBzWert.Focus()
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so Escape and Enter arrive here from every field. Enter saves only when a
    ''' reading is typed, while the save button also runs without one.
    ''' </summary>
    Private Sub BZ_Wert_eingeben_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        'Wenn ESC gedrückt wurde, Form schließen
        If e.KeyChar = ChrW(Keys.Escape) Then Close()
        'Wenn ENTER gedrückt wurde, dann den Wert weiterleiten
        If e.KeyChar = ChrW(Keys.Enter) Then
            'Nur versuchen zu übertragen, wenn ein echter Wert im Blutzuckerwert-Textfeld steht
            If txtBzWert.Text <> "" Then Daten_speichern()
        End If
    End Sub

    ''' <summary>
    ''' The steps run in a fixed order: the plausibility prompt, the empty check, the insert,
    ''' clearing the fields, the chart refresh, and a one-second confirmation. Leaving via Exit Sub
    ''' skips the insert entirely.
    ''' </summary>
    Sub Daten_speichern()
        Try
            'Bei sehr hohem Blutzuckerwert nachfragen, ob die Eingabe richtig ist
            If txtBzWert.Text <> "" Then
                If Class_Daten.strMaßeinheit = "mg/dl" Then 'Maßeinheit mg/dl?
                    ' At 250 mg/dl or more, the value is saved only after the user confirms it.
                    If CInt(txtBzWert.Text) >= 250 Then 'Eingabe ab 250 mg/dl?
                        'Ist eingegebene Zahl richtig?
                        Dim myresult As Integer = MessageBox.Show("Sie haben einen sehr hohen Blutzuckerwert eingegeben, ist die Eingabe richtig?", "Blutzuckerwert über 250 mg/dl erkannt...", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        ' The default button is No, so pressing Enter again on the question
                        ' rejects the value and returns focus to the reading.
                        If myresult = vbNo Then 'Eingabe ist nicht richtig
                            'Fokus auf die txtBzWert-Textbox legen
                            Me.txtBzWert.Focus()
                            Exit Sub
                        End If
                    End If
                Else 'Maßeinheit ist nicht mg/dl, sondern mmol/l!
                    ' CDec uses the current culture, matching the comma-only input allowed for
                    ' mmol/l.
                    If CDec(txtBzWert.Text) >= 14 Then 'Eingabe ab 14 mmol/l?
                        Dim myresult As Integer = MessageBox.Show("Sie haben einen sehr hohen Blutzuckerwert eingegeben, ist die Eingabe richtig?", "Blutzuckerwert über 14 mmol/l erkannt...", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        If myresult = vbNo Then 'Eingabe ist nicht richtig
                            'Fokus auf die txtBzWert-Textbox legen
                            Me.txtBzWert.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
            'Gibt es überhaupt Daten zum Speichern?
            If txtBzWert.Text = "" And ComboBox2.Text = "" And ComboBox3.Text = "" And ComboBox4.Text = "" And ComboBox8.Text = "" And ComboBox5.Text = "" Then
                'Keine Werte, Eintrag nicht speichern
                MessageBox.Show("Keine Daten zum Speichern verfügbar", "Fehlende Daten...", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                ' Only a reading, insulin 1 to 3, tablet 1 or bread units count as data here. A
                ' note, activity, temperature or tablets 2 and 3 on their own are rejected.
                Exit Sub
            Else
                'Mauszeiger kurz zur Sanduhr ändern
                Cursor.Current = Cursors.WaitCursor
                Dim str_Broteinheiten As String
                'Insulinmenge 1 - 3
                Dim str_Insulinmenge1, str_Insulinmenge2, str_Insulinmenge3 As String
                Dim str_TablettenDosis2, str_TablettenDosis1 As String
                Dim str_TablettenDosis3 As String
                'Feld IE1
                If ComboBox2.Text = "" Then 'Kein Wert im IE-Feld
                    str_Insulinmenge1 = "0"
                Else 'Wert übernehmen
                    str_Insulinmenge1 = ComboBox2.Text
                End If
                'Feld IE2
                If ComboBox3.Text = "" Then 'Kein Wert im IE-Feld
                    str_Insulinmenge2 = "0"
                Else 'Wert übernehmen
                    str_Insulinmenge2 = ComboBox3.Text
                End If
                'Feld IE3
                If ComboBox4.Text = "" Then 'Kein Wert im IE-Feld
                    str_Insulinmenge3 = "0"
                Else 'Wert übernehmen
                    str_Insulinmenge3 = ComboBox4.Text
                End If
                'Feld Broteinheiten
                If ComboBox5.Text = "" Then 'Kein Wert im BE-Feld
                    str_Broteinheiten = "0"
                Else 'Wert übernehmen
                    str_Broteinheiten = ComboBox5.Text
                End If
                'Feld Tabletten Dosis (1-Tablette)
                If ComboBox8.Text = "" Then 'Kein Wert im Tabletten Dosis-Feld
                    str_TablettenDosis1 = "0"
                Else 'Wert übernehmen
                    str_TablettenDosis1 = ComboBox8.Text
                End If
                'Feld Tabletten Dosis (2-Tablette)
                If ComboBox9.Text = "" Then 'Kein Wert im Tabletten Dosis-Feld
                    str_TablettenDosis2 = "0"
                Else 'Wert übernehmen
                    str_TablettenDosis2 = ComboBox9.Text
                End If
                'Feld Tabletten Dosis (3-Tablette)
                If ComboBox11.Text = "" Then 'Kein Wert im Tabletten Dosis-Feld
                    str_TablettenDosis3 = "0"
                Else 'Wert übernehmen
                    str_TablettenDosis3 = ComboBox11.Text
                End If
                'Feld Wochenzahl berechnen
                Dim int_Wochenzahl As Integer
                'Wochenzahl berechnen
                int_Wochenzahl = DatePart(DateInterval.WeekOfYear, DateTimePicker1.Value.AddDays(-1), FirstDayOfWeek.Monday, FirstWeekOfYear.FirstFourDays)
                'SQL-Anweisung zum Einfügen des Datensatzes
                Dim strSql As String
                ' OLE DB binds the "?" markers by position only, and the names "@p0" to "@p20" are
                ' ignored. The Parameters.Add calls below must stay in the same order as this
                ' column list, or values land in the wrong columns.
                strSql = "INSERT INTO Diabetes_Werte_Tabelle " _
                    & "(BenutzerLoginName, Datum, Uhrzeit, Blutzucker, IE_1, IE_2, IE_3, BE, Insulinart_1, Insulinart_2, Insulinart_3, " _
                    & "Bemerkung_BE, Besondere_Aktivitäten, Wochenzahl, Tabletten_Dosis, Tabletten_Name, " _
                    & "Tabletten_Dosis_2, Tabletten_Name_2, Temperatur, Tabletten_Dosis_3, Tabletten_Name_3) " _
                    & "VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                ' Im Änderungsmodus dieselben Spalten als "Spalte = ?" und zuletzt die ID.
                If ID_ändern > 0 Then strSql = "UPDATE Diabetes_Werte_Tabelle SET " & Split(Split(strSql, "(")(1), ")")(0).Replace(",", " = ?,") & " = ? WHERE ID = ?"
                Dim Befehl As New System.Data.OleDb.OleDbCommand(strSql, Form1.Mainform.conn)
                'OleDbCommand-Parameter erstellen und diskrete Namen verwenden.
                Befehl.Parameters.Add("@p0", OleDbType.VarChar, 50, "BenutzerLoginName").Value = Class_Daten.UserName
                ' The date goes in as day.month.year text, and the time part of the picker is
                ' dropped.
                Befehl.Parameters.Add("@p1", OleDbType.DBDate, 10, "Datum").Value = Format(DateTimePicker1.Value, "dd.MM.yyyy")
                ' The time is stored as "HH:mm" text. Both combos hold only zero-padded items, so
                ' the value is always five characters.
                Befehl.Parameters.Add("@p2", OleDbType.VarChar, 10, "Uhrzeit").Value = ComboBox6.Text & ":" & ComboBox7.Text
                If Class_Daten.strMaßeinheit = "mg/dl" Then 'Maßeinheit mg/dl?
                    If txtBzWert.Text = "" Then
                        ' With no reading entered, a row can still be saved for doses or bread
                        ' units alone, and Blutzucker is then stored as 0.
                        Befehl.Parameters.Add("@p3", OleDbType.Integer, 8, "Blutzucker").Value = 0
                    Else
                        Befehl.Parameters.Add("@p3", OleDbType.Integer, 8, "Blutzucker").Value = CType(txtBzWert.Text.Trim, Integer)
                    End If
                Else 'Maßeinheit ist nicht mg/dl, sondern mmol/l!
                    If txtBzWert.Text = "" Then
                        Befehl.Parameters.Add("@p3", OleDbType.Integer, 8, "Blutzucker").Value = 0
                    Else
                        ' The Integer column receives the result of
                        ' Class_Daten.Maßeinheit_Wert_mmol_umwandeln, not the typed mmol/l
                        ' decimal.
                        Befehl.Parameters.Add("@p3", OleDbType.Integer, 8, "Blutzucker").Value = Class_Daten.Maßeinheit_Wert_mmol_umwandeln(CType(txtBzWert.Text.Trim, Decimal))
                    End If
                End If
                ' Each dose is parsed with the current culture and sent as one-decimal text, for
                ' example "1,5" becomes 1.5 and then "1,5", and "12" becomes "12,0". An empty
                ' field was set to "0" above and is stored as "0,0". The combo items and key
                ' filters use a comma, so parsing relies on a culture where the comma is the
                ' decimal mark.
                Befehl.Parameters.Add("@p4", OleDbType.Double, 18, "IE_1").Value = Format(CType(str_Insulinmenge1, Decimal), "####0.0")
                Befehl.Parameters.Add("@p5", OleDbType.Double, 18, "IE_2").Value = Format(CType(str_Insulinmenge2, Decimal), "####0.0")
                Befehl.Parameters.Add("@p6", OleDbType.Double, 18, "IE_3").Value = Format(CType(str_Insulinmenge3, Decimal), "####0.0")
                Befehl.Parameters.Add("@p7", OleDbType.Double, 18, "BE").Value = Format(CType(str_Broteinheiten, Decimal), "####0.0")
                ' Indices 0 to 2 of lbl_Medikamente_Information feed the three insulin names and 3
                ' to 5 feed the three tablet names below. Each index must stay paired with its
                ' column.
                Befehl.Parameters.Add("@p8", OleDbType.VarChar, 50, "Insulinart_1").Value = Class_Labels_erstellen.lbl_Medikamente_Information(0).Text
                Befehl.Parameters.Add("@p9", OleDbType.VarChar, 50, "Insulinart_2").Value = Class_Labels_erstellen.lbl_Medikamente_Information(1).Text
                Befehl.Parameters.Add("@p10", OleDbType.VarChar, 50, "Insulinart_3").Value = Class_Labels_erstellen.lbl_Medikamente_Information(2).Text
                Befehl.Parameters.Add("@p11", OleDbType.VarChar, 200, "Bemerkung_BE").Value = txtBemerkung_BE.Text.Trim
                Befehl.Parameters.Add("@p12", OleDbType.VarChar, 100, "Besondere_Aktivitäten").Value = ComboBox1.Text
                ' The week number comes from the day before the picked date, with Monday as first
                ' day and the first four-day week as week 1. A Monday entry therefore gets the
                ' number of the previous week, so a counted week runs Tuesday to Monday.
                Befehl.Parameters.Add("@p13", OleDbType.Integer, 8, "Wochenzahl").Value = int_Wochenzahl
                Befehl.Parameters.Add("@p14", OleDbType.Double, 18, "Tabletten_Dosis").Value = Format(CType(str_TablettenDosis1, Decimal), "####0.0")
                Befehl.Parameters.Add("@p15", OleDbType.VarChar, 50, "Tabletten_Name").Value = Class_Labels_erstellen.lbl_Medikamente_Information(3).Text
                Befehl.Parameters.Add("@p16", OleDbType.Double, 18, "Tabletten_Dosis_2").Value = Format(CType(str_TablettenDosis2, Decimal), "####0.0")
                Befehl.Parameters.Add("@p17", OleDbType.VarChar, 50, "Tabletten_Name_2").Value = Class_Labels_erstellen.lbl_Medikamente_Information(4).Text
                ' The temperature is sent as the item text. The blank item at index 20 stores an
                ' empty string.
                Befehl.Parameters.Add("@p18", OleDbType.VarChar, 5, "Temperatur").Value = ComboBox10.Text.Trim
                'Feld 3-Tablettendosis
                Befehl.Parameters.Add("@p19", OleDbType.Double, 18, "Tabletten_Dosis_3").Value = Format(CType(str_TablettenDosis3, Decimal), "####0.0")
                Befehl.Parameters.Add("@p20", OleDbType.VarChar, 50, "Tabletten_Name_3").Value = Class_Labels_erstellen.lbl_Medikamente_Information(5).Text
                If ID_ändern > 0 Then Befehl.Parameters.Add(New OleDbParameter("@ID", ID_ändern))
                ' Form1.Mainform.conn is shared with the main form. It is opened here only if
                ' closed, and the close further down runs even if it was already open before this
                ' call.
                If Form1.Mainform.conn.State = ConnectionState.Closed Then Form1.Mainform.conn.Open()
                Befehl.ExecuteNonQuery()
                'Sanduhr wieder durch normalen Mauszeiger ersetzen
                Cursor.Current = Cursors.Default
                'Formulareingaben löschen
                Felder_löschen()
                'Diagramme aktualisieren
                Form1.Mainform.Diagramme_aktualisieren()
                'Bestätigung kurz anzeigen und die Eingabefelder solange sperren
                Panel25.Enabled = False
                Panel4.Enabled = False
                Panel6.Enabled = False
                Label21.Visible = True
                ' DoEvents lets the disabled panels and the confirmation label paint before Sleep
                ' blocks the UI thread for one second. Without it, the message would never show.
                Application.DoEvents()
                System.Threading.Thread.Sleep(1000)
                Panel25.Enabled = True
                Panel4.Enabled = True
                Panel6.Enabled = True
                Label21.Visible = False
                ' This second DoEvents repaints after the label is hidden. Keys typed during the
                ' pause may still be queued.
                Application.DoEvents()
                If Form1.Mainform.conn.State = ConnectionState.Open Then Form1.Mainform.conn.Close()
                If ID_ändern > 0 Then Me.Close()
            End If
            'Fokus auf die txtBzWert-Textbox legen
            txtBzWert.Focus()
        Catch ex As Exception
            'Mauszeiger zurück zu normalem Pfeil
            Cursor.Current = Cursors.Default
            ' Any failure lands here, including a reading that does not parse and a failed insert.
            ' The shared connection is closed, the error is shown and the form closes without
            ' saving.
            If Form1.Mainform.conn.State = ConnectionState.Open Then Form1.Mainform.conn.Close()
            MessageBox.Show(ex.ToString)
            Me.Close()
        End Try
    End Sub

    ''' <summary>Änderungsmodus: füllt die Felder aus dem Eintrag ID_ändern.</summary>
    Private Sub Eintrag_laden()
        Dim Befehl As New OleDbCommand("Select * from Diabetes_Werte_Tabelle where ID = ?", Form1.Mainform.conn)
        Befehl.Parameters.AddWithValue("@ID", ID_ändern)
        Dim dsEintrag As New DataSet
        Dim daEintrag As New OleDbDataAdapter(Befehl)
        daEintrag.Fill(dsEintrag)
        Dim Eintrag As DataRow = dsEintrag.Tables(0).Rows(0)
        Label24.Text = "Tagebucheintrag ändern"
        DateTimePicker1.Value = Eintrag("Datum")
        ComboBox6.Text = Mid(Eintrag("Uhrzeit"), 1, 2)
        ComboBox7.Text = Mid(Eintrag("Uhrzeit"), 4, 2)
        txtBzWert.Text = If(Eintrag("Blutzucker") > 0, CStr(Class_Daten.Maßeinheit_prüfen(Eintrag("Blutzucker"))), "")
        Dim Felder() As ComboBox = {ComboBox2, ComboBox3, ComboBox4, ComboBox5, ComboBox8, ComboBox9, ComboBox11}
        Dim Spalten() As String = {"IE_1", "IE_2", "IE_3", "BE", "Tabletten_Dosis", "Tabletten_Dosis_2", "Tabletten_Dosis_3"}
        For i As Integer = 0 To 6
            Dim Wert As Object = Eintrag(Spalten(i))
            Felder(i).Text = If(IsDBNull(Wert) OrElse CDbl(Wert) = 0, "", CStr(CDbl(Wert)))
        Next
        txtBemerkung_BE.Text = Eintrag("Bemerkung_BE") & ""
        ComboBox1.Text = Eintrag("Besondere_Aktivitäten") & ""
        If Eintrag("Temperatur") & "" <> "" Then ComboBox10.Text = Eintrag("Temperatur")
    End Sub

    Private Sub txtBzWert_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBzWert.KeyPress
        ' For mg/dl, only digits and control codes 0 to 28 are accepted. These include Backspace
        ' and the Ctrl+C, Ctrl+V and Ctrl+X codes.
        If Class_Daten.strMaßeinheit = "mg/dl" Then 'Maßeinheit mg/dl? Dann gelten strengere "KeyChar"-Bedingungen
            Select Case Asc(e.KeyChar)
                Case 0 To 28
                    'Steuerzeichen zulassen
                Case 48 To 57
                    'Ziffern zulassen
                Case Else
                    e.Handled = True
            End Select
        Else 'Maßeinheit ist ungleich mg/dl, womit "mmol/l" die Default-Einheit ist
            Dim mykey As Integer = 0
            ' For mmol/l, only digits, Backspace and a single comma get through. Once the text
            ' holds a comma, a second one is refused, and a period is always refused. Other
            ' control keys such as Ctrl+V are blocked here.
            If Me.txtBzWert.Text.IndexOf(",") = -1 Then 'Kein Komma gefunden...
                'Kommaseperator verrechnen (kein Punkt)
                mykey = Asc(e.KeyChar)
                Select Case mykey
                    Case 8
                        'Rücktaste zulassen
                    Case 44
                        'Komma zulassen
                    Case 48 To 57
                        'Ziffern zulassen
                    Case Else
                        e.Handled = True
                End Select
            Else 'Komma bereits im Textfeld eingetragen...
                'Beim zweiten Komma den Tastendruck verweigern
                mykey = Asc(e.KeyChar)
                Select Case mykey
                    Case 8
                        'Rücktaste zulassen
                    Case 48 To 57
                        'Ziffern zulassen
                    Case Else
                        e.Handled = True
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' The date, time and temperature are kept, so several entries for the same moment need no
    ''' re-entry. The editable dose combos are cleared through Text and the drop-down lists through
    ''' SelectedIndex.
    ''' </summary>
    Sub Felder_löschen()
        txtBzWert.Text = ""
        ComboBox1.SelectedIndex = -1
        ComboBox2.Text = ""
        ComboBox3.Text = ""
        ComboBox4.Text = ""
        ComboBox5.Text = ""
        ComboBox8.SelectedIndex = -1
        ComboBox9.SelectedIndex = -1
        ComboBox11.SelectedIndex = -1
        txtBemerkung_BE.Text = ""
    End Sub

    ''' <summary>
    ''' The bread unit field has the same comma rule as the mmol/l reading.
    ''' </summary>
    Private Sub ComboBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox5.KeyPress
        Dim mykey As Integer = 0
        If ComboBox5.Text.IndexOf(",") = -1 Then 'Kein Komma gefunden...
            'Kommaseperator verrechnen (kein Punkt)
            mykey = Asc(e.KeyChar)
            Select Case mykey
                Case 8
                    'Rücktaste zulassen
                Case 44
                    'Komma zulassen
                Case 48 To 57
                    'Ziffern zulassen
                Case Else
                    e.Handled = True
            End Select
        Else 'Komma bereits im Textfeld eingetragen...
            'Beim zweiten Komma den Tastendruck verweigern
            mykey = Asc(e.KeyChar)
            Select Case mykey
                Case 8
                    'Rücktaste zulassen
                Case 48 To 57
                    'Ziffern zulassen
                Case Else
                    e.Handled = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The form closes without saving.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This paints a 40-pixel white-to-black band behind the transparent title label.
    ''' </summary>
    Private Sub BZ_Wert_eingeben_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        'Hintergrundfarbe der Form ändern
        Dim myBrush As System.Drawing.Drawing2D.LinearGradientBrush
        Dim r As Rectangle = New Rectangle(0, 0, Me.Width, 40)
        myBrush = New System.Drawing.Drawing2D.LinearGradientBrush(r, Color.White, Color.Black, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(myBrush, r)
        myBrush.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Daten_speichern()
    End Sub

    ''' <summary>
    ''' This blocks the double quote, apostrophe, semicolon, ^ _ `, { | } ~ and codes 127 and 128.
    ''' Everything else from space to 255 passes.
    ''' </summary>
    Private Sub txtBemerkung_BE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBemerkung_BE.KeyPress
        'Folgende Keycodes und damit nachfolgende Zeichen werden explizit durchgelassen:
        Select Case Asc(e.KeyChar)
            Case 0 To 33 'Steuerzeichen, Leertaste und !
                '' Tastendruck wurde OK befunden - Zeichen anzeigen
            Case 35 To 38 '#$%&
                '' Tastendruck wurde OK befunden - Zeichen anzeigen
            Case 40 To 58 '(,),*,+,,,-,.,/,0-9,:
                '' Tastendruck wurde OK befunden - Zeichen anzeigen
            Case 60 To 93 '<,=,>,?,@,A-Z,[,\,]
                '' Tastendruck wurde OK befunden - Zeichen anzeigen
            Case 97 To 122 'a-z
                '' Tastendruck wurde OK befunden - Zeichen anzeigen
            Case 129 To 255 'Deutsche und weitere Sonder-Umlaute und Zeichen
                '' Tastendruck wurde OK befunden - Zeichen anzeigen
            Case 45 '-
                '' Tastendruck wurde OK befunden - Zeichen anzeigen
            Case Else
                'Alle übrigen Zeichen (z.B. Anführungszeichen, Apostroph, Semikolon) werden nicht durchgelassen
                e.Handled = True
        End Select
    End Sub

    Private Sub PictureBox21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox21.Click
        Dim strMessage As String = "Wenn Sie einen Tagebucheintrag später ändern oder löschen möchten, dann gehen Sie bitte auf den Tabreiter ""Tagesprofil"", wählen anschließend den gewünschten Tag aus und entscheiden dann am unteren Fensterrand, ob Sie Einträge ändern oder löschen möchten." & vbCrLf & vbCrLf & "Wenn Sie Ihre Blutzuckerwerte in mmol statt in mg/dl erfassen möchten, dann können Sie das Format in den Einstellungen von SugarBook jederzeit ändern."
        MessageBox.Show(strMessage, "Schnelle Hilfe", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    ''' <summary>
    ''' The dose fields are editable, so typing is limited to digits, Backspace and one comma.
    ''' </summary>
    Private Sub ComboBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox2.KeyPress
        Dim mykey As Integer = 0
        If ComboBox2.Text.IndexOf(",") = -1 Then 'Kein Komma gefunden...
            'Kommaseperator verrechnen (kein Punkt)
            mykey = Asc(e.KeyChar)
            Select Case mykey
                Case 8
                    'Rücktaste zulassen
                Case 44
                    'Komma zulassen
                Case 48 To 57
                    'Ziffern zulassen
                Case Else
                    e.Handled = True
            End Select
        Else 'Komma bereits im Textfeld eingetragen...
            'Beim zweiten Komma den Tastendruck verweigern
            mykey = Asc(e.KeyChar)
            Select Case mykey
                Case 8
                    'Rücktaste zulassen
                Case 48 To 57
                    'Ziffern zulassen
                Case Else
                    e.Handled = True
            End Select
        End If
    End Sub

    Private Sub ComboBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox3.KeyPress
        Dim mykey As Integer = 0
        If ComboBox3.Text.IndexOf(",") = -1 Then 'Kein Komma gefunden...
            'Kommaseperator verrechnen (kein Punkt)
            mykey = Asc(e.KeyChar)
            Select Case mykey
                Case 8
                    'Rücktaste zulassen
                Case 44
                    'Komma zulassen
                Case 48 To 57
                    'Ziffern zulassen
                Case Else
                    e.Handled = True
            End Select
        Else 'Komma bereits im Textfeld eingetragen...
            'Beim zweiten Komma den Tastendruck verweigern
            mykey = Asc(e.KeyChar)
            Select Case mykey
                Case 8
                    'Rücktaste zulassen
                Case 48 To 57
                    'Ziffern zulassen
                Case Else
                    e.Handled = True
            End Select
        End If
    End Sub

    Private Sub ComboBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox4.KeyPress
        Dim mykey As Integer = 0
        If ComboBox4.Text.IndexOf(",") = -1 Then 'Kein Komma gefunden...
            'Kommaseperator verrechnen (kein Punkt)
            mykey = Asc(e.KeyChar)
            Select Case mykey
                Case 8
                    'Rücktaste zulassen
                Case 44
                    'Komma zulassen
                Case 48 To 57
                    'Ziffern zulassen
                Case Else
                    e.Handled = True
            End Select
        Else 'Komma bereits im Textfeld eingetragen...
            'Beim zweiten Komma den Tastendruck verweigern
            mykey = Asc(e.KeyChar)
            Select Case mykey
                Case 8
                    'Rücktaste zulassen
                Case 48 To 57
                    'Ziffern zulassen
                Case Else
                    e.Handled = True
            End Select
        End If
    End Sub

End Class
