<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gemeinsame Testumgebung: ein Hauptfenster wie beim Programmstart, aber mit einer frischen
''' Datenbank in einem eigenen Temp-Ordner, und Benutzer, die frmNeuerBenutzer selbst speichert.
''' </summary>
Public Module Testumgebung

    ''' <summary>Die SQLite-Datei hinter der Verbindung des Hauptfensters.</summary>
    Public Datenbank As String

    Public Function Programm_starten() As Form1
        Dim Ordner As String = Path.Combine(Path.GetTempPath(), "SlideMen_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Ordner)
        Datenbank = Path.Combine(Ordner, "Diabetes.mdb")
        Dim Hauptfenster As New Form1()
        Hauptfenster.Programm_vorbereiten(Datenbank)
        ' Wie Benutzer_anmelden beim Start: die Benutzerliste (arrBenutzer) kommt aus dieser Datenbank.
        Hauptfenster.Benutzer_einlesen()
        Return Hauptfenster
    End Function

    ''' <summary>Startet das Programm und meldet einen neuen Benutzer an wie nach dem ersten Start.</summary>
    Public Function Angemeldet(ByVal Name As String, Optional ByVal Passwort As String = "") As Form1
        Dim Hauptfenster As Form1 = Programm_starten()
        Benutzer_anlegen(Name, Passwort)
        Hauptfenster.Benutzer_laden()
        ' SelectedIndexChanged der Seiten kommt erst, wenn das TabControl ein Fensterhandle hat.
        Dim Griff As IntPtr = Hauptfenster.TabControl1.Handle
        Return Hauptfenster
    End Function

    ''' <summary>Löst ein Ereignis über seine On…-Methode aus (Klick, Takt, Maus), auch in einem nicht angezeigten Fenster.</summary>
    Public Sub Auslösen(ByVal Objekt As Object, Optional ByVal strMethode As String = "OnClick", Optional ByVal Argumente As EventArgs = Nothing)
        Objekt.GetType().GetMethod(strMethode, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Objekt, {If(Argumente, EventArgs.Empty)})
    End Sub

    ''' <summary>Ruft Aktion alle 50 ms für jedes offene Fenster auf, auch während ein modales Fenster offen ist.</summary>
    Public Function Fenster_bedienen(ByVal Aktion As Action(Of Form)) As Timer
        Dim Takt As New Timer With {.Interval = 50}
        AddHandler Takt.Tick, Sub()
                                  For Each Fenster As Form In Application.OpenForms.Cast(Of Form).ToList()
                                      Aktion(Fenster)
                                  Next
                              End Sub
        Takt.Start()
        Return Takt
    End Function

    ''' <summary>Für Bedienen, wenn nur Meldungen zu schließen sind.</summary>
    Public Class Nur_Meldungen
        Inherits Form
    End Class

    ''' <summary>
    ''' Führt Auslöser aus; öffnet sich dabei ein Fenster vom Typ T, wird es mit Bedienung bedient
    ''' (ohne Bedienung geschlossen). Meldungsfenster werden geschlossen. True, wenn T erschien.
    ''' </summary>
    Public Function Bedienen(Of T As Form)(ByVal Auslöser As Action, Optional ByVal Bedienung As Action(Of T) = Nothing) As Boolean
        Dim Gesehen As Boolean
        Dim Zeitgeber As Timer = Fenster_bedienen(Sub(Fenster)
                                                      If Fenster.GetType.Name = "MessageBoxForm" Then
                                                          Fenster.Close()
                                                      ElseIf TypeOf Fenster Is T AndAlso Not Gesehen AndAlso Fenster.Visible Then
                                                          Gesehen = True
                                                          If Bedienung Is Nothing Then Fenster.Close() Else Bedienung(CType(Fenster, T))
                                                      End If
                                                  End Sub)
        Try
            Auslöser()
        Finally
            Zeitgeber.Dispose()
        End Try
        Return Gesehen
    End Function

    ''' <summary>
    ''' Druckt mit Drucken (Meldungen werden geschlossen) und wartet auf das PDF, das die PDF-Warteschlange
    ''' von CUPS (README) dafür in ~/PDF ablegt. Gibt die Ausgabe von pdftotext oder pdfinfo zu diesem PDF zurück.
    ''' </summary>
    Public Function Gedrucktes_PDF(ByVal Drucken As Action, ByVal strProgramm As String) As String
        Dim Ordner As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim Beginn As Date = Date.Now
        Bedienen(Of Nur_Meldungen)(Drucken)
        Dim Datei As String = Nothing, Größe As Long = -1
        For Versuch As Integer = 1 To 60
            Threading.Thread.Sleep(1000)
            Dim Neu As String = If(Directory.Exists(Ordner), Directory.GetFiles(Ordner, "*.pdf").FirstOrDefault(Function(D) File.GetLastWriteTime(D) >= Beginn), Nothing)
            If Neu IsNot Nothing AndAlso New FileInfo(Neu).Length = Größe Then Datei = Neu : Exit For
            If Neu IsNot Nothing Then Größe = New FileInfo(Neu).Length
        Next
        Assert.NotNull(Datei)
        Dim Aufruf As Process = Process.Start(New ProcessStartInfo(strProgramm, """" & Datei & """" & If(strProgramm = "pdftotext", " -", "")) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Return Aufruf.StandardOutput.ReadToEnd()
    End Function

    ''' <summary>Legt einen Benutzer über frmNeuerBenutzer an; er ist danach angemeldet.</summary>
    Public Sub Benutzer_anlegen(ByVal Name As String, Optional ByVal Passwort As String = "", _
                                Optional ByVal Geburtsdatum As Date = #3/15/1980#, Optional ByVal Groesse As String = "180", _
                                Optional ByVal Gewicht As String = "81")
        Dim NeuerBenutzer As New frmNeuerBenutzer
        NeuerBenutzer.txtBenutzername.Text = Name
        NeuerBenutzer.txtVorname.Text = "Erika"
        NeuerBenutzer.txtNachname.Text = "Muster"
        NeuerBenutzer.txtpasswort_1.Text = Passwort
        NeuerBenutzer.txtpasswort_2.Text = Passwort
        NeuerBenutzer.ComboBox3.Text = Geburtsdatum.ToString("dd")
        NeuerBenutzer.ComboBox4.Text = Geburtsdatum.ToString("MM")
        NeuerBenutzer.ComboBox5.Text = Geburtsdatum.Year.ToString
        NeuerBenutzer.ComboBoxGroesse.Text = Groesse
        NeuerBenutzer.ComboBoxGewicht.Text = Gewicht
        NeuerBenutzer.Neuen_Benutzer_speichern()
        NeuerBenutzer.Dispose()
    End Sub

    ''' <summary>Trägt Blutzuckerwerte (Datum, Uhrzeit, Wert, …) für den angemeldeten Benutzer ein.</summary>
    Public Sub Werte_eintragen(ByVal ParamArray Werte As Object())
        For i As Integer = 0 To Werte.Length - 1 Step 3
            Sql_ausführen("INSERT INTO Diabetes_Werte_Tabelle (BenutzerLoginName, Datum, Uhrzeit, Blutzucker) VALUES (?, ?, ?, ?)", _
                          Class_Daten.UserName, CDate(Werte(i)).ToString("yyyy-MM-dd"), Werte(i + 1), Werte(i + 2))
        Next
    End Sub

    ''' <summary>Führt SQL mit Parametern direkt auf der SQLite-Datei der Testdatenbank aus.</summary>
    Public Function Sql_ausführen(ByVal strSql As String, ByVal ParamArray Werte As Object()) As DataTable
        Using Verbindung As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Datenbank)
            Verbindung.Open()
            Using Befehl = Verbindung.CreateCommand()
                Befehl.CommandText = strSql
                For Each Wert As Object In Werte
                    Befehl.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = Wert})
                Next
                Dim Ergebnis As New DataTable
                Ergebnis.Load(Befehl.ExecuteReader())
                Return Ergebnis
            End Using
        End Using
    End Function

End Module
