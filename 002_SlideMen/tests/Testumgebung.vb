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

    ''' <summary>Löst ein Ereignis über seine On…-Methode aus (Klick, Takt), auch in einem nicht angezeigten Fenster.</summary>
    Public Sub Auslösen(ByVal Objekt As Object, Optional ByVal strMethode As String = "OnClick")
        Objekt.GetType().GetMethod(strMethode, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Objekt, {EventArgs.Empty})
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
