''' <summary>
''' Datenimport aus Messgeräten: jeder Importweg durch BZ_IMPORT, an der
''' Messgeräte-Attrappe stubs/meter, deren Pseudo-Terminal als COMn im Arbeitsordner liegt. Der
''' Testlauf braucht LD_PRELOAD mit stubs/meter/bin/ptymodem.so (siehe README).
''' </summary>
Public Class BZ_IMPORTTests
    Implements IDisposable

    ''' <summary>
    ''' Dispose kills each started meter process and deletes the COMn file for each port recorded in
    ''' Ports.
    ''' </summary>
    Private ReadOnly Messgeräte As New List(Of Process)
    Private ReadOnly Ports As New List(Of Integer)
    ''' <summary>
    ''' Titles of modal windows the watcher closed. Any entry makes Warten_bis fail immediately.
    ''' </summary>
    Private ReadOnly Meldungen As New List(Of String)
    ''' <summary>
    ''' A Forms timer ticks only while a message loop runs: inside Application.DoEvents in
    ''' Warten_bis, or inside the loop of a modal dialog it then closes.
    ''' </summary>
    Private WithEvents Meldungswächter As New System.Windows.Forms.Timer With {.Interval = 200}
    Private Formular As BZ_IMPORT

    <Fact>
    Public Sub Bayer_meldet_sich_mit_ENQ_und_liefert_mmol_Werte()
        Messgerät_anschließen("bayer", 3, "2024-03-07 08:15 7.2" & vbLf & "2024-03-07 12:30 10.25", "--mmol")
        Dim f As BZ_IMPORT = Import_öffnen()
        ' The search is expected to have checked RadioButton3 for the meter started on port 3.
        Assert.True(f.RadioButton3.Checked)
        ' Wie unter dem Debugger wirft jeder Zugriff auf die Steuerelemente von einem anderen Thread aus.
        Control.CheckForIllegalCrossThreadCalls = True
        Try
            ' Zurück auf der Seite Bayer öffnet das Programm den Anschluss; das zweite ENQ startet den Import.
            f.TabControl1.SelectedTab = f.TabPage2
            f.TabControl1.SelectedTab = f.TabPage1
            Warten_bis(Function() f.Label1.Text.Contains("erfolgreich beendet"))
        Finally
            ' Reset in Finally so later tests run without the cross-thread check even if this one
            ' fails.
            Control.CheckForIllegalCrossThreadCalls = False
        End Try
        Assert.Equal("Datenimport aus dem CONTOURE erfolgreich beendet, 2 Datensätze hinzugefügt!", f.Label1.Text)
        ' Gesendet 7.20 und 10.25 mmol/l; der Parser behält eine Nachkommastelle, gespeichert wird mg/dl.
        Assert.Equal("2024-03-07 08:15 130, 2024-03-07 12:30 184", Werte())
    End Sub

    <Fact>
    Public Sub FreeStyle_liefert_seinen_Speicher_auf_mem()
        Messgerät_anschließen("freestyle", 4, "2024-03-07 08:15 123" & vbLf & "2024-03-08 21:05 95")
        Dim f As BZ_IMPORT = Import_öffnen()
        Importieren(f.TabPage2, f.Button4)
        Assert.Equal("2024-03-07 08:15 123, 2024-03-08 21:05 95", Werte())
    End Sub

    <Fact>
    Public Sub OneTouch_Ultra_liefert_seinen_Speicher_auf_DMP()
        Messgerät_anschließen("onetouch", 5, "2024-03-07 08:15 123" & vbLf & "2024-12-31 23:59 310")
        Dim f As BZ_IMPORT = Import_öffnen()
        Importieren(f.TabPage3, f.Button6)
        ' Label3 is expected to show the number of records read.
        Assert.Equal("2", f.Label3.Text)
        Assert.Equal("2024-03-07 08:15 123, 2024-12-31 23:59 310", Werte())
    End Sub

    <Fact>
    Public Sub GlucoCheckPlus_liefert_je_ACK_einen_Datensatz()
        Messgerät_anschließen("glucocheck", 6, "2024-03-07 07:05 123" & vbLf & "2024-11-08 12:30 95" & vbLf & "2024-11-09 00:00 240")
        Dim f As BZ_IMPORT = Import_öffnen()
        Importieren(f.TabPage7, f.Button3)
        Assert.Equal("2024-03-07 07:05 123, 2024-11-08 12:30 95, 2024-11-09 00:00 240", Werte())
    End Sub

    <Fact>
    Public Sub GlucoMen_Lx_liefert_mmol_Werte_auf_das_Wecksignal()
        Messgerät_anschließen("glucomen-lx", 7, "2024-03-07 08:15 7.2" & vbLf & "2024-03-08 19:40 5.5", "--mmol")
        Dim f As BZ_IMPORT = Import_öffnen()
        Importieren(f.TabPage8, f.Button18)
        Assert.Equal("2024-03-07 08:15 130, 2024-03-08 19:40 99", Werte())
    End Sub

    <Fact>
    Public Sub Finetest_liefert_Werte_mit_Temperatur_und_lässt_Werte_unter_20_aus()
        ' The second line has value 15 and no temperature. It must not be stored, and the other
        ' two keep their temperatures.
        Messgerät_anschließen("finetest", 8, "2024-03-07 08:15 123 22" & vbLf & "2024-03-07 09:00 15" & vbLf & "2024-03-08 19:45 600 18")
        Dim f As BZ_IMPORT = Import_öffnen()
        Importieren(f.TabPage5, f.Button20)
        Assert.Equal("2024-03-07 08:15 123, 2024-03-08 19:45 600", Werte())
        ' Compares the Temperatur column as strings, in date order.
        Assert.Equal({"22", "18"}, Sql_ausführen("SELECT Temperatur FROM Diabetes_Werte_Tabelle ORDER BY Datum").Rows.Cast(Of DataRow).Select(Function(z) CStr(z(0))))
    End Sub

    <Fact>
    Public Sub ACCU_CHEK_CSV_Datei_überspringt_Doppelte_und_erkennt_mmol()
        Programm_starten()
        Class_Daten.UserName = "Erika"
        Formular = New BZ_IMPORT
        Dim Kopf As String = "Datum;Uhrzeit;Messwert;Einheit;Temperaturwarnung;Außerhalb Zielbereich;Sonstiges;Vor Mahlzeit;Nach Mahlzeit;Kontrolle" & vbCrLf
        Dim Datei As String = Path.GetTempFileName()
        File.WriteAllText(Datei, Kopf & "07.03.2024;08:15;123;mg/dl;;;;X;;" & vbCrLf & "07.03.2024;12:30;140;mg/dl;;;;;;X" & vbCrLf)
        ' Importing the same file twice: the second run finds only duplicates, which the message
        ' checked below confirms as 0 added.
        Formular.Datenimport_AccuChekMobile(Datei)
        Formular.Datenimport_AccuChekMobile(Datei)
        Assert.EndsWith("erfolgreich beendet, 0 Datensätze hinzugefügt!", Formular.Label1.Text)
        ' Ohne "mg/dl" in der Datei sind alle Werte mmol/l.
        File.WriteAllText(Datei, Kopf & "08.03.2024;18:00;7.2;mmol/l;;;;;X;" & vbCrLf)
        Formular.Datenimport_AccuChekMobile(Datei)
        ' Die Messung mit Kontrolllösung wird mit 0 gespeichert.
        Assert.Equal("2024-03-07 08:15 123, 2024-03-07 12:30 0, 2024-03-08 18:00 130", Werte())
    End Sub

    <Fact>
    Public Sub COM_Suche_findet_genau_die_verbundenen_Anschlüsse()
        ' Empty measurement lists, because this test checks only port detection and the send
        ' failure.
        Messgerät_anschließen("finetest", 2, "")
        Messgerät_anschließen("onetouch", 6, "")
        Dim f As BZ_IMPORT = Import_öffnen()
        Dim Anschlüsse As RadioButton() = {f.RadioButton1, f.RadioButton2, f.RadioButton3, f.RadioButton4, f.RadioButton5, f.RadioButton6, f.RadioButton7, f.RadioButton8}
        ' Only the buttons for the ports with a running meter may be visible.
        Assert.Equal({"COM2", "COM6"}, Anschlüsse.Where(Function(r) r.Visible).Select(Function(r) r.Text))
        Assert.Equal("Bitte wählen Sie einen COM Anschluss für Ihr Messgerät aus!", f.Label1.Text)

        ' Ist der Anschluss fort, meldet das Senden den Fehler und gibt die Wahl von Anschluss und Gerät wieder frei.
        File.Delete(Path.Combine(Environment.CurrentDirectory, "COM6"))
        f.RadioButton6.Checked = True
        f.TabControl1.SelectedTab = f.TabPage3
        ' PerformClick runs synchronously. The error box it opens is closed by the watcher inside
        ' its own modal loop, so Meldungen is already filled when the call returns.
        f.Button6.PerformClick()
        Assert.NotEmpty(Meldungen)
        Assert.True(f.TabControl1.Enabled And f.Panel1.Enabled And f.Panel2.Enabled)
    End Sub

    ''' <summary>Startet die Attrappe als Messgerät Art an COMPort mit den Messwerten (eine Zeile je Messwert).</summary>
    Private Sub Messgerät_anschließen(ByVal Art As String, ByVal Port As Integer, ByVal Messwerte As String, Optional ByVal Einheit As String = "")
        Dim Ordner As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(Ordner, "stubs/meter/meter.py"))
            ' Walks up one directory per pass. TrimEnd makes "/a/b/bin/" yield "/a/b" rather than
            ' "/a/b/bin".
            Ordner = Path.GetDirectoryName(Ordner.TrimEnd("/"c))
        Loop
        Dim Datei As String = Path.GetTempFileName()
        File.WriteAllText(Datei, Messwerte)
        ' Arguments: script, meter kind, data file, port, the working folder where COMn appears,
        ' and the optional unit flag such as "--mmol".
        Dim Start As New ProcessStartInfo("python3", String.Format("""{0}"" {1} ""{2}"" --port {3} --dir ""{4}"" {5}", _
            Path.Combine(Ordner, "stubs/meter/meter.py"), Art, Datei, Port, Environment.CurrentDirectory, Einheit))
        Start.UseShellExecute = False
        Start.RedirectStandardOutput = True
        Messgeräte.Add(Process.Start(Start))
        Ports.Add(Port)
        ' Die Attrappe meldet sich mit einer Zeile, sobald COMn angelegt ist.
        Messgeräte.Last.StandardOutput.ReadLine()
    End Sub

    ''' <summary>Öffnet BZ_IMPORT wie das Programm und wartet, bis die Suche nach COM-Anschlüssen fertig ist.</summary>
    Private Function Import_öffnen() As BZ_IMPORT
        ' Fails at once if the preload library is missing. Appending "" turns an unset variable
        ' into an empty string.
        Assert.Contains("ptymodem.so", Environment.GetEnvironmentVariable("LD_PRELOAD") & "")
        ' Started before the form, so a message shown during the port search is already caught.
        Meldungswächter.Start()
        Programm_starten()
        Class_Daten.UserName = "Erika"
        Formular = New BZ_IMPORT
        Formular.Show()
        Warten_bis(Function() Formular.Panel1.Enabled)
        Return Formular
    End Function

    Private Sub Importieren(ByVal Seite As TabPage, ByVal Knopf As Button)
        Formular.TabControl1.SelectedTab = Seite
        Knopf.PerformClick()
        Warten_bis(Function() Formular.Label1.Text.Contains("erfolgreich beendet"))
    End Sub

    Private Sub Warten_bis(ByVal Bedingung As Func(Of Boolean))
        ' Each wait is limited to 60 seconds.
        Dim Ende As Date = Now.AddSeconds(60)
        Do Until Bedingung()
            ' Fails on timeout or on any caught message, reporting Label1 and all message titles.
            Assert.True(Now < Ende And Meldungen.Count = 0, "Label1: " & Formular.Label1.Text & "; Meldungen: " & String.Join(" | ", Meldungen))
            ' Pumps messages on the test thread so form handlers and the watcher timer can run.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Die gespeicherten Blutzuckerwerte als "yyyy-MM-dd HH:mm Wert", nach Datum und Uhrzeit.</summary>
    Private Function Werte() As String
        Dim Zeilen As New List(Of String)
        For Each Zeile As DataRow In Sql_ausführen("SELECT Datum, Uhrzeit, Blutzucker FROM Diabetes_Werte_Tabelle WHERE BenutzerLoginName = 'Erika' ORDER BY Datum, Uhrzeit").Rows
            ' Uhrzeit and Blutzucker are printed as stored; only the date is reformatted.
            Zeilen.Add(CDate(Zeile(0)).ToString("yyyy-MM-dd") & " " & CStr(Zeile(1)) & " " & CStr(Zeile(2)))
        Next
        Return String.Join(", ", Zeilen)
    End Function

    ''' <summary>Schließt jede Meldung des Programms und merkt sich ihren Titel, damit ein Fehler den Test nicht anhält.</summary>
    Private Sub Meldungswächter_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Meldungswächter.Tick
        ' ToArray takes a copy because closing a form changes Application.OpenForms during the
        ' loop.
        For Each Fenster As Form In Application.OpenForms.Cast(Of Form).ToArray
            If Fenster IsNot Formular AndAlso Fenster.Modal Then
                Meldungen.Add(Fenster.Text)
                Fenster.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Meldungswächter.Stop()
        ' The form is closed before the meters are killed and their COMn files removed.
        If Formular IsNot Nothing Then Formular.Close()
        For Each Messgerät As Process In Messgeräte
            Messgerät.Kill()
        Next
        For Each Port As Integer In Ports
            File.Delete(Path.Combine(Environment.CurrentDirectory, "COM" & Port))
        Next
    End Sub

End Class
