Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Datenbank"

    ''' <summary>Liest eine Abfrage mit Parametern (? der Reihe nach) in eine Tabelle.</summary>
    Public Function Tabelle_lesen(ByVal strSql As String, ByVal ParamArray Werte() As Object) As DataTable
        ' The adapter's Fill opens the shared connection conn when it is closed and returns it to
        ' the state it found it in, so callers need no Open or Close of their own; only the first
        ' result table is returned.
        Dim dsTabelle As New DataSet
        Dim daTabelle As New OleDbDataAdapter(Befehl_erstellen(strSql, Werte))
        daTabelle.Fill(dsTabelle)
        Return dsTabelle.Tables(0)
    End Function

    ''' <summary>Führt INSERT, UPDATE oder DELETE mit Parametern (? der Reihe nach) aus.</summary>
    Public Sub Befehl_ausführen(ByVal strSql As String, ByVal ParamArray Werte() As Object)
        ' conn is opened only when it is closed, and the Finally block closes it even when the
        ' command fails. A connection a caller left open is therefore closed afterwards as well.
        Dim cmdBefehl As OleDbCommand = Befehl_erstellen(strSql, Werte)
        If conn.State = ConnectionState.Closed Then conn.Open()
        Try
            cmdBefehl.ExecuteNonQuery()
        Finally
            conn.Close()
        End Try
    End Sub

    Private Function Befehl_erstellen(ByVal strSql As String, ByVal Werte() As Object) As OleDbCommand
        Dim cmdBefehl As New OleDbCommand(strSql, conn)
        For i As Integer = 0 To Werte.Length - 1
            ' Date values get the explicit type DBDate; for every other value AddWithValue infers
            ' the type from the value itself.
            If TypeOf Werte(i) Is Date Then
                cmdBefehl.Parameters.Add("@p" & i, OleDbType.DBDate).Value = Werte(i)
            Else
                cmdBefehl.Parameters.AddWithValue("@p" & i, Werte(i))
            End If
        Next
        Return cmdBefehl
    End Function

    ''' <summary>Gemeinsames Verhalten der Menüdialoge: runde Ecken (auch des Rahmens, falls angegeben), Kopfleiste, Esc und X schließen.</summary>
    Public Shared Sub Dialog_einrichten(ByVal Dialog As Form, Optional ByVal Rahmen As Panel = Nothing, Optional ByVal Schließen As Button = Nothing)
        ' Rounding runs in Load, when Width and Height already hold the dialog's final size; the
        ' optional Rahmen panel gets the same corner radius of 20.
        AddHandler Dialog.Load, Sub()
                                    Class_Daten.abrunden(Dialog, 0, 0, Dialog.Width, Dialog.Height, 20)
                                    If Rahmen IsNot Nothing Then Class_Daten.abrunden(Rahmen, 0, 0, Rahmen.Width, Rahmen.Height, 20)
                                End Sub
        AddHandler Dialog.Paint, Sub(sender As Object, e As PaintEventArgs) Class_Daten.Kopfleiste_zeichnen(Dialog, e)
        ' Chr(27) is the Escape character. The form receives KeyPress from its child controls only
        ' when its KeyPreview is True.
        AddHandler Dialog.KeyPress, Sub(sender As Object, e As KeyPressEventArgs)
                                        If e.KeyChar = Chr(27) Then Dialog.Close()
                                    End Sub
        ' Each handler is a lambda that captures this Dialog, so one call per dialog instance is
        ' enough; a second call would attach every handler twice.
        If Schließen IsNot Nothing Then AddHandler Schließen.Click, Sub() Dialog.Close()
    End Sub

    ''' <summary>Schreibt die Spalten einer Zeile (DataRow oder DataRowView) als Text in die Felder.</summary>
    Public Shared Sub Felder_füllen(ByVal Zeile As Object, ByVal Felder() As Control, ByVal Spalten() As String)
        For i As Integer = 0 To Felder.Length - 1
            ' Zeile is late-bound as Object, so Zeile(Spalten(i)) works for DataRow and
            ' DataRowView alike. Appending "" turns DBNull into an empty string. Felder and
            ' Spalten are paired by index, so Spalten needs at least as many entries as Felder.
            Felder(i).Text = Zeile(Spalten(i)) & ""
        Next
    End Sub

#End Region

#Region "Menü Tagebuch"

    ''' <summary>
    ''' Blutzucker, Laborwerte und Sonstiges (ein Dialog für beide) sowie der Import vom Messgerät
    ''' (Tab_2_Button1): Dialog zeigen, danach alle Werte neu laden.
    ''' </summary>
    Private Sub Tab_1_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_1_Button1.Click, Tab_1_Button2.Click, Tab_1_Button3.Click, Tab_2_Button1.Click
        Dim Dialog As Form
        ' sender tells which of the four buttons was clicked. Tab_1_Button2 and Tab_1_Button3
        ' share frmLaborwerte, which receives True only for Tab_1_Button3.
        If sender Is Tab_1_Button1 Then
            Dialog = New BZ_Wert_eingeben
        ElseIf sender Is Tab_2_Button1 Then
            Dialog = New BZ_IMPORT
        Else
            Dialog = New frmLaborwerte(sender Is Tab_1_Button3)
        End If
        Dialog.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        Dialog.Dispose()
        ' The reload runs whatever the dialog returned, because the dialog may already have
        ' written values to the database.
        Diagramme_aktualisieren()
    End Sub

#End Region

#Region "Menü Datenaustausch"

    ''' <summary>Datenimport (Button2) spielt die Sicherung zurück, Datenexport (Button3) legt sie an.</summary>
    Private Sub Tab_2_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_2_Button2.Click, Tab_2_Button3.Click
        ' True means export (Button3), which creates the backup; False means import, which
        ' restores it.
        Dim Sichern As Boolean = sender Is Tab_2_Button3
        ' Appending "" treats a Nothing path as empty, so a path that was never set and a folder
        ' that no longer exists both lead to the folder prompt. The chosen folder stays in
        ' Class_Daten for later calls.
        If Class_Daten.strSicherungsPfad & "" = "" OrElse Not IO.Directory.Exists(Class_Daten.strSicherungsPfad) Then
            Using Ordnerwahl As New FolderBrowserDialog
                Ordnerwahl.Description = "Bitte wählen Sie den Ordner für die Datensicherung aus."
                If Ordnerwahl.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                Class_Daten.strSicherungsPfad = Ordnerwahl.SelectedPath
            End Using
        End If
        ' Only the restore asks for confirmation, because it overwrites the live database file.
        If Not Sichern AndAlso MessageBox.Show("Alle Daten werden durch die Sicherung aus " & Class_Daten.strSicherungsPfad & " ersetzt. Fortfahren?", "Datenimport", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Try
            Datenbank_kopieren(Sichern)
            ' After a restore, both the user list and the logged-in user's data come from the
            ' replaced file, so both are read again. Any exception in this Try, including one from
            ' the copy, ends in the warning box.
            If Not Sichern Then
                Benutzer_einlesen()
                Benutzer_laden()
            End If
            MessageBox.Show(If(Sichern, "Die Datensicherung wurde erstellt.", "Die Datensicherung wurde zurückgespielt."), If(Sichern, "Datenexport", "Datenimport"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, If(Sichern, "Datenexport", "Datenimport"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Kopiert die Datenbankdatei der Verbindung (Data Source) in den Sicherungsordner (Sichern) oder von dort
    ''' zurück. Die Verbindung wird vorher geschlossen.
    ''' </summary>
    Public Sub Datenbank_kopieren(ByVal Sichern As Boolean)
        ' An OleDbConnection's DataSource is the Data Source value from its connection string,
        ' here the .mdb path set in Programm_vorbereiten.
        Dim strDatei As String = conn.DataSource
        Dim strSicherung As String = IO.Path.Combine(Class_Daten.strSicherungsPfad, "Diabetes.mdb")
        ' The check runs before the connection is closed, so a missing backup leaves the database
        ' untouched and the caller only shows the message.
        If Not Sichern AndAlso Not IO.File.Exists(strSicherung) Then Throw New IO.FileNotFoundException("In " & Class_Daten.strSicherungsPfad & " liegt keine Datensicherung (Diabetes.mdb).")
        ' The shared connection is closed before the file is copied. Later queries open it again
        ' on demand through Tabelle_lesen or Befehl_ausführen.
        conn.Close()
        If Sichern Then
            ' The overwrite flag True replaces an existing backup, or on restore the live file,
            ' without asking.
            IO.File.Copy(strDatei, strSicherung, True)
        Else
            IO.File.Copy(strSicherung, strDatei, True)
        End If
    End Sub

    Private Sub Tab_2_Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_2_Button4.Click
        Using Dateiwahl As New OpenFileDialog
            Dateiwahl.Filter = "CSV-Dateien (*.csv)|*.csv|Alle Dateien (*.*)|*.*"
            If Dateiwahl.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' Exceptions from reading or importing are shown here. An empty message means
            ' BZ_IMPORT has already reported the rejection, so nothing more is shown.
            Try
                Dim strMeldung As String = CSV_importieren(Dateiwahl.FileName)
                If strMeldung <> "" Then MessageBox.Show(strMeldung, "CSV Import", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Die Datei konnte nicht eingelesen werden: " & ex.Message, "CSV Import", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Liest eine CSV-Datei im Format des ACCU-CHEK Mobile über BZ_IMPORT ein. Das Formular wird
    ''' dafür nicht angezeigt, so sucht sein Load keine COM-Anschlüsse. Gibt die Statusmeldung zurück,
    ''' "" wenn die Datei abgelehnt wurde (BZ_IMPORT hat das dann schon gemeldet).
    ''' </summary>
    Public Function CSV_importieren(ByVal strDatei As String) As String
        Dim Import As New BZ_IMPORT
        Try
            Import.Datenimport_AccuChekMobile(strDatei)
            ' Nur ein Import setzt den Fortschrittsbalken auf das Maximum; die Ablehnung setzt ihn auf 0.
            Return If(Import.ProgressBar1.Value = Import.ProgressBar1.Maximum, Import.Label1.Text, "")
        Finally
            ' Finally disposes the hidden form and reloads the charts even when the import throws,
            ' so rows written before a failure still appear; the exception still reaches the
            ' caller.
            Import.Dispose()
            Diagramme_aktualisieren()
        End Try
    End Function

    Private Sub Tab_2_Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_2_Button5.Click
        Using Dateiwahl As New SaveFileDialog
            Dateiwahl.Filter = "CSV-Dateien (*.csv)|*.csv"
            ' The suggested name is built from the logged-in user, e.g. user x gives
            ' Tagebuch_x.csv.
            Dateiwahl.FileName = "Tagebuch_" & Class_Daten.UserName & ".csv"
            If Dateiwahl.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            CSV_exportieren(Dateiwahl.FileName)
            MessageBox.Show("Die Messwerte wurden in " & Dateiwahl.FileName & " gespeichert.", "CSV Export", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Using
    End Sub

    ''' <summary>
    ''' Schreibt die Blutzuckerwerte des Benutzers mit der Kopfzeile und den zehn Feldern, die
    ''' Datenimport_AccuChekMobile liest (Zeilenende CR LF, Werte in mg/dl).
    ''' </summary>
    Public Sub CSV_exportieren(ByVal strDatei As String)
        ' The order of this array matches the last four header columns. A row gets X only in the
        ' column whose text equals Besondere_Aktivitäten exactly, and in none if nothing matches.
        Dim Aktivitäten() As String = {"Sonstiges", "Vor der Mahlzeit", "Nach der Mahlzeit", "Kontrollösung"}
        Dim Text As New System.Text.StringBuilder("Datum;Uhrzeit;Messwert;Einheit;Temperaturwarnung;Außerhalb Zielbereich;Sonstiges;Vor Mahlzeit;Nach Mahlzeit;Kontrolle")
        ' Only this user's rows with a blood sugar above 0 are written, ordered by date and time;
        ' rows holding only other values, with 0 or null in Blutzucker, are skipped.
        For Each Zeile As DataRow In Tabelle_lesen("Select Datum, Uhrzeit, Blutzucker, Besondere_Aktivitäten from Diabetes_Werte_Tabelle where BenutzerLoginName = ? and Blutzucker > 0 order by Datum, Uhrzeit", Class_Daten.UserName).Rows
            ' Each record starts with CR LF, so the file has no line break after the last record.
            ' The two empty fields after mg/dl are the temperature and target-range columns.
            ' Example: value 120 with Vor der Mahlzeit gives …;120;mg/dl;;;;X;;
            Text.Append(vbCrLf & Format(Zeile("Datum"), "dd.MM.yyyy") & ";" & Zeile("Uhrzeit") & ";" & Zeile("Blutzucker") & ";mg/dl;;")
            For Each Aktivität As String In Aktivitäten
                Text.Append(";" & If(Zeile("Besondere_Aktivitäten") & "" = Aktivität, "X", ""))
            Next
        Next
        ' Encoding.UTF8 writes a byte order mark at the start of the file.
        IO.File.WriteAllText(strDatei, Text.ToString, System.Text.Encoding.UTF8)
    End Sub

#End Region

#Region "Menü Benutzer"

    Private Sub Tab_3_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_3_Button1.Click
        If Benutzer_anmelden() Then Benutzer_laden()
    End Sub

    Private Sub Tab_3_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_3_Button2.Click
        If Neuen_Benutzer_anlegen() Then Benutzer_laden()
    End Sub

    ''' <summary>
    ''' The shared flag stays set only for the lifetime of this dialog. Finally resets it so later
    ''' frmNeuerBenutzer instances, such as the one from Neuen_Benutzer_anlegen, see False again
    ''' even if the dialog throws.
    ''' </summary>
    Private Sub Tab_3_Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_3_Button3.Click
        frmNeuerBenutzer.Benutzer_bearbeiten = True
        Try
            Using Bearbeiten As New frmNeuerBenutzer
                Bearbeiten.ShowDialog(Me)
            End Using
        Finally
            frmNeuerBenutzer.Benutzer_bearbeiten = False
        End Try
        ' The user is reloaded whatever the dialog returned.
        Benutzer_laden()
    End Sub

    Private Sub Tab_3_Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_3_Button4.Click
        ' The default button is No, so pressing Enter does not remove the user.
        If MessageBox.Show("Soll der Benutzer " & Class_Daten.UserName & " mit allen seinen Daten entfernt werden?", "Benutzer entfernen", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Benutzer_entfernen(Class_Daten.UserName)
        ' Ohne Anmeldung eines anderen oder neuen Benutzers endet das Programm.
        If Benutzer_anmelden() Then Benutzer_laden() Else Me.Close()
    End Sub

    ''' <summary>Löscht die Zeilen des Benutzers in jeder Tabelle mit BenutzerLoginName.</summary>
    Public Sub Benutzer_entfernen(ByVal strBenutzer As String)
        ' Each table is cleared by its own command. The table name is concatenated because only
        ' values can be parameters, and it comes from this fixed list.
        For Each strTabelle As String In New String() {"Diabetes_Werte_Tabelle", "Diabetes_Persoenliche_Daten_Tabelle", "Diabetes_Einstellungen_Tabelle", _
                "Diabetes_Gewichts_Tabelle", "Diabetes_Hba1c_Tabelle", "Diabetes_Fructosamin_Tabelle", "Diabetes_Cholesterin_Tabelle", "Diabetes_Triglyceride_Tabelle", _
                "Diabetes_Kreatinin_Tabelle", "Diabetes_HDL_LDL_Tabelle", "Diabetes_Blutdruck_Tabelle", "Diabetes_Termine_Tabelle"}
            Befehl_ausführen("DELETE FROM " & strTabelle & " WHERE BenutzerLoginName = ?", strBenutzer)
        Next
        ' Rereading the users refreshes arrBenutzer, so the removed name no longer appears in it.
        Benutzer_einlesen()
    End Sub

#End Region

#Region "Menü Arzt"

    ''' <summary>
    ''' Both buttons open the same appointment dialog; afterwards the appointments and the ticker
    ''' text are rebuilt from the database.
    ''' </summary>
    Private Sub Tab_4_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_4_Button1.Click, Tab_4_Button2.Click
        Using Dialog As New frmTermine()
            Dialog.ShowDialog(Me)
        End Using
        Class_DB_Connection.Termine_laden()
        Lauftext_erstellen()
    End Sub

    Private Sub Tab_4_Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_4_Button3.Click
        Text_drucken(Arztbericht_Text())
    End Sub

    Private Sub Tab_4_Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_4_Button4.Click
        Using Dialog As New frmEMail(Arztbericht_Text())
            Dialog.ShowDialog(Me)
        End Using
    End Sub

#End Region

#Region "Menü Extras"

    Private Sub Tab_5_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_5_Button1.Click
        Using Dialog As New frmEinstellungen()
            Dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub Tab_5_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_5_Button2.Click
        Using Dialog As New frmBE_Tabelle()
            Dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub Tab_5_Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_5_Button3.Click
        MessageBox.Show("Tagebuch: Blutzucker, Laborwerte und Sonstiges (Gewicht, Blutdruck, Puls) eintragen." & vbCrLf & _
                        "Datenaustausch: Messgeräte auslesen, Daten sichern und zurückspielen, CSV-Dateien ein- und ausgeben." & vbCrLf & _
                        "Benutzer: wechseln, anlegen, bearbeiten und entfernen." & vbCrLf & _
                        "Arzt: Termine verwalten, Arztbericht drucken oder per E-Mail senden." & vbCrLf & _
                        "Extras: Einstellungen, BE-Tabelle mit BE-Berechnung." & vbCrLf & _
                        "Favoriten: bis zu fünf Funktionen, die Sie unter Einstellungen auswählen." & vbCrLf & vbCrLf & _
                        "Die Seiten darunter zeigen Ihre Werte als Übersicht, Profile und Laborwerte.", "Hilfe", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Tab_5_Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_5_Button4.Click
        ' Splitting at '+' keeps only the part of ProductVersion before any suffix that starts
        ' with a plus sign.
        MessageBox.Show(Application.ProductName & " " & Application.ProductVersion.Split("+"c)(0) & vbCrLf & vbCrLf & _
                        "Ein Tagebuch für Blutzucker, Insulin, BE und Laborwerte." & vbCrLf & _
                        "Angemeldet: " & Class_Daten.UserName, "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

#End Region

#Region "Menü Favoriten"

    ''' <summary>
    ''' Favorit n (Tab_6_Button n, Platz n - 1 in strButtonEigen) löst den Menüknopf aus, dessen
    ''' Text der gespeicherte Funktionsname ist. InvokeOnClick statt PerformClick, weil ein Knopf
    ''' auf einer verdeckten Menüseite nicht auswählbar ist und PerformClick ihn dann übergeht.
    ''' </summary>
    Private Sub Tab_6_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_6_Button1.Click, Tab_6_Button2.Click, Tab_6_Button3.Click, Tab_6_Button4.Click, Tab_6_Button5.Click
        ' Platz is the index, 0 to 4, of the clicked favorite and selects its stored name in
        ' strButtonEigen.
        Dim Platz As Integer = Array.IndexOf(New Button() {Tab_6_Button1, Tab_6_Button2, Tab_6_Button3, Tab_6_Button4, Tab_6_Button5}, sender)
        For Each Seite As TabPage In TabControl2.TabPages
            ' The favorites page is skipped, so a favorite can never trigger another favorite.
            If Seite IsNot TP_Menü_6 Then
                For Each Knopf As Control In Seite.Controls
                    ' The first matching button on any other page wins; if no button text equals
                    ' the stored name, the click does nothing.
                    If TypeOf Knopf Is Button AndAlso Knopf.Text = Class_Daten.strButtonEigen(Platz) Then
                        InvokeOnClick(Knopf, EventArgs.Empty)
                        Exit Sub
                    End If
                Next
            End If
        Next
    End Sub

#End Region

End Class
