Imports System.Net

''' <summary>Die Datenseiten des Hauptfensters: Profile, Laborcharts und ihr Druck, Einträge, Texttabelle, E-Mail, Laufschrift und Terminerinnerung.</summary>
Public Class DatenseitenTests

    ''' <summary>
    ''' Callback for Fenster_bedienen. Only windows whose type name contains "MessageBox" get
    ''' DialogResult Yes, which answers their question with yes. Every other window passes through
    ''' untouched, so the same callback can run beside other handling.
    ''' </summary>
    Private Sub Meldung_bestätigen(ByVal Fenster As Form)
        If Fenster.GetType.Name.Contains("MessageBox") Then Fenster.DialogResult = DialogResult.Yes
    End Sub

    ''' <summary>
    ''' Builds the whole average label as the profile pages show it. For example, 125 gives
    ''' "Durchschnittswert : 125 mg/dl", so assertions compare complete strings and not just the
    ''' number.
    ''' </summary>
    Private Function Durchschnitt(ByVal Wert As Integer) As String
        Return "Durchschnittswert : " & Wert & " mg/dl"
    End Function

    ''' <summary>
    ''' Tag holds 100 at 08:00, 150 at 12:00 and 10 at 18:00. The expected average of 125 = (100 +
    ''' 150) / 2 shows that the 10 is not counted. The 300 nine days back lies on another day and
    ''' must not appear.
    ''' </summary>
    <Fact>
    Public Sub Tagesprofil_des_gewählten_und_des_letzten_Tages()
        Dim Hauptfenster As Form1 = Angemeldet("Erika")
        Dim Tag As Date = Date.Today.AddDays(-2)
        Werte_eintragen(Tag, "12:00", 150, Tag, "08:00", 100, Tag, "18:00", 10, Date.Today.AddDays(-9), "09:00", 300)
        ' Each insulin kind lands in only one row: 4 units of IE_1 at 08:00, and at 12:00 no IE_1
        ' but 30 units of IE_2.
        Sql_ausführen("UPDATE Diabetes_Werte_Tabelle SET IE_1 = 4 WHERE Uhrzeit = '08:00'")
        Sql_ausführen("UPDATE Diabetes_Werte_Tabelle SET IE_1 = NULL, IE_2 = 30 WHERE Uhrzeit = '12:00'")
        Hauptfenster.DateTimePicker1.Value = Tag
        Auslösen(Hauptfenster.Panel1)
        ' After the click on Panel1, TabPageWert 2 marks the day profile as the active page.
        Assert.Equal(2, Class_Daten.TabPageWert)
        Assert.Equal({100.0, 150.0}, {Hauptfenster.Chart1.Value(0, 0), Hauptfenster.Chart1.Value(0, 1)})
        Assert.Equal(Durchschnitt(125), Hauptfenster.Label23.Text)

        ' In the insulin-only view, Tagesprofil_Anzeige is 2 and the first point is the 4 units
        ' from 08:00. The blood sugar view further down reports 1.
        Auslösen(Hauptfenster.btn_Insulin)
        Assert.Equal(2, Class_Daten.Tagesprofil_Anzeige)
        Assert.Equal(4.0, Hauptfenster.Chart1.Value(0, 0))
        ' Die Achse reicht über die höchste Dosis jeder Art; mit Blutzucker über den höchsten Stapel.
        Assert.Equal(50.0, Hauptfenster.Chart1.AxisY.Max)
        ' In the combined view, series 0 holds blood sugar and series 2 holds IE_2. At 12:00 they
        ' stack to 150 + 30 = 180, and the expected axis maximum of 200 lies above that stack.
        Auslösen(Hauptfenster.btn_Blutzucker_Insulin)
        Assert.Equal({150.0, 30.0}, {Hauptfenster.Chart1.Value(0, 1), Hauptfenster.Chart1.Value(2, 1)})
        Assert.Equal(200.0, Hauptfenster.Chart1.AxisY.Max)

        ' Von einem Tag ohne Werte zurück zum letzten Tag mit Werten, als Blutzuckerprofil
        Hauptfenster.DateTimePicker1.Value = Date.Today
        ' btn_letzter goes from today, which has no values, back to Tag, the newest day with
        ' values. It skips the older day with 300 and switches the view back to blood sugar only.
        Auslösen(Hauptfenster.btn_letzter)
        Assert.Equal(Tag, Hauptfenster.DateTimePicker1.Value.Date)
        Assert.Equal(1, Class_Daten.Tagesprofil_Anzeige)
        Assert.Equal(Durchschnitt(125), Hauptfenster.Label23.Text)
    End Sub

    ''' <summary>
    ''' "1 Woche zurück" covers yesterday and the day before: (90 + 200) / 2 = 145. Both values 20
    ''' days back stay outside this range.
    ''' </summary>
    <Fact>
    Public Sub Wochenprofil_nach_Woche_und_Zeitfenster()
        Dim Hauptfenster As Form1 = Angemeldet("Erika")
        Werte_eintragen(Date.Today.AddDays(-1), "06:30", 90, Date.Today.AddDays(-2), "13:00", 200, _
                        Date.Today.AddDays(-20), "14:00", 300, Date.Today.AddDays(-20), "21:00", 50)
        Auslösen(Hauptfenster.Panel2)
        Assert.Equal("1 Woche zurück", Hauptfenster.CmbWochenauswahl.Text)
        Assert.Equal(Durchschnitt(145), Hauptfenster.Label5.Text)

        ' The 12–16 window keeps only the 200 at 13:00. The 90 at 06:30 falls outside it.
        Auslösen(Hauptfenster.btnWoche_Zeit_12_16)
        Assert.Equal({"12:00", "16:00"}, {Hauptfenster.strUhrzeit_von, Hauptfenster.strUhrzeit_bis})
        Assert.Equal(200.0, Hauptfenster.Chart2.Value(0, 0))
        Assert.Equal(Durchschnitt(200), Hauptfenster.Label5.Text)

        ' Changing the week keeps the 12–16 window active. Index 2 reaches the values 20 days
        ' back, so only the 300 at 14:00 counts. Switching to all hours adds the 50 at 21:00: (300
        ' + 50) / 2 = 175.
        Hauptfenster.CmbWochenauswahl.SelectedIndex = 2
        Assert.Equal(Durchschnitt(300), Hauptfenster.Label5.Text)
        Auslösen(Hauptfenster.btnWoche_Zeit_alles)
        Assert.Equal(Durchschnitt(175), Hauptfenster.Label5.Text)
    End Sub

    <Fact>
    Public Sub Monatsprofil_und_Zielwertanalyse_nach_Zielbereichen()
        Dim Hauptfenster As Form1 = Angemeldet("Erika")
        ' Zielwerte 80/120/180: unten bis 80, Mitte 104 bis 138, oben ab 180, 150 gehört zu keinem
        Werte_eintragen(Date.Today.AddDays(-4), "08:00", 70, Date.Today.AddDays(-3), "08:00", 120, _
                        Date.Today.AddDays(-2), "08:00", 200, Date.Today.AddDays(-1), "08:00", 150)
        ' Fills Wochenzahl for every row from its own date with SQLite's strftime('%W'), the week
        ' of the year counted from its first Monday.
        Sql_ausführen("UPDATE Diabetes_Werte_Tabelle SET Wochenzahl = CAST(strftime('%W', Datum) AS INTEGER)")
        Auslösen(Hauptfenster.Panel3)
        ' The month average covers all four values: (70 + 120 + 200 + 150) / 4 = 135.
        Assert.Equal(Durchschnitt(135), Hauptfenster.Label6.Text)

        ' Reihe 0 oben, 1 Mitte, 2 unten, 3 der Rest
        Auslösen(Hauptfenster.btnZielwert_alles)
        With Hauptfenster.Chart3
            ' Each value sits in its range's series at the point index of its day. 70 is the first
            ' point of series 2, 120 the second of series 1, 200 the third of series 0, and 150
            ' the fourth of series 3.
            Assert.Equal({70.0, 120.0, 200.0, 150.0}, {.Value(2, 0), .Value(1, 1), .Value(0, 2), .Value(3, 3)})
        End With
        ' Each single-range button leaves one value. It becomes the first point of series 0, and
        ' the average equals that value.
        For Each Fall In {(Hauptfenster.btnZielwert_unten, 70), (Hauptfenster.btnZielwert_mitte, 120), (Hauptfenster.btnZielwert_oben, 200)}
            Auslösen(Fall.Item1)
            Assert.Equal(CDbl(Fall.Item2), Hauptfenster.Chart3.Value(0, 0))
            Assert.Equal(Durchschnitt(Fall.Item2), Hauptfenster.Label6.Text)
        Next
    End Sub

    <Fact>
    Public Sub Halbjahresprofil_nach_Eintrag()
        Dim Hauptfenster As Form1 = Angemeldet("Erika")
        Dim Jahr As Integer = Date.Today.Year - 1
        ' Rows are written directly with fixed Wochenzahl values: two in February under week 7,
        ' one in May under week 19, one in August under week 31, all in the previous year.
        Sql_ausführen("INSERT INTO Diabetes_Werte_Tabelle (BenutzerLoginName, Datum, Uhrzeit, Blutzucker, Wochenzahl) VALUES " & _
                      "('Erika', ?, '08:00', 100, 7), ('Erika', ?, '08:00', 140, 7), ('Erika', ?, '08:00', 200, 19), ('Erika', ?, '08:00', 90, 31)", _
                      Jahr & "-02-15", Jahr & "-02-16", Jahr & "-05-10", Jahr & "-08-05")
        ' 22 entries are eleven years with two half-years each.
        Assert.Equal(22, Hauptfenster.CmbGesamtauswahl.Items.Count)
        Auslösen(Hauptfenster.Panel4)

        ' Zwei Einträge je Jahr von vor zehn Jahren an: Index 18 ist das erste Halbjahr des Vorjahres
        Hauptfenster.CmbGesamtauswahl.SelectedIndex = 18
        Assert.Equal("Erstes Halbjahr " & Jahr, Hauptfenster.CmbGesamtauswahl.Text)
        ' 160 is the mean of the weekly averages, (120 + 200) / 2, with week 7 averaging (100 +
        ' 140) / 2. It is not the mean of the three single values, about 146,7. The legend shows
        ' one point per week.
        Assert.Equal(Durchschnitt(160), Hauptfenster.Label7.Text)
        Assert.Equal({"7", "19"}, {Hauptfenster.Chart4.Legend(0), Hauptfenster.Chart4.Legend(1)})
        Hauptfenster.CmbGesamtauswahl.SelectedIndex = 19
        ' The second half-year holds only the 90 from August.
        Assert.Equal(Durchschnitt(90), Hauptfenster.Label7.Text)
    End Sub

    <Fact>
    Public Sub Eintrag_löschen_und_ändern()
        Dim Hauptfenster As Form1 = Angemeldet("Erika")
        Dim Tag As Date = Date.Today.AddDays(-1)
        Werte_eintragen(Tag, "08:00", 100, Tag, "12:00", 160)
        Dim Gespeichert As Boolean
        ' The callback confirms message boxes. The first time it meets a BZ_Wert_eingeben window,
        ' it enters 150 and 2,5 BE and saves. Gespeichert stops a second save if the same window
        ' is handed in again.
        Dim Takt As Timer = Fenster_bedienen(Sub(Fenster)
                                                 Meldung_bestätigen(Fenster)
                                                 Dim Eingabe = TryCast(Fenster, BZ_Wert_eingeben)
                                                 If Eingabe IsNot Nothing AndAlso Not Gespeichert Then
                                                     Gespeichert = True
                                                     Eingabe.txtBzWert.Text = "150"
                                                     Eingabe.ComboBox5.Text = "2,5"
                                                     Eingabe.Daten_speichern()
                                                 End If
                                             End Sub)
        Dim Liste As New frmDatensatz_löschen With {.Datum_löschen = Tag}
        Liste.Show()
        ' A click on the first entry deletes the 08:00 row. One control and one row, the 12:00
        ' entry, remain.
        Auslösen(Liste.Panel1.Controls(0))
        Assert.Equal(1, Liste.Panel1.Controls.Count)
        Dim Rest As DataTable = Sql_ausführen("SELECT ID, Uhrzeit FROM Diabetes_Werte_Tabelle")
        Assert.Equal("12:00", Rest.Rows.Cast(Of DataRow).Single()("Uhrzeit"))
        Liste.Close()

        ' With Ändern set, a click on the entry opens it for editing instead of deleting it.
        Dim Ändern As New frmDatensatz_löschen With {.Datum_löschen = Tag, .Ändern = True}
        Ändern.Show()
        Auslösen(Ändern.Panel1.Controls(0))
        ' Takt is disposed before the list closes, so the callback no longer runs afterwards.
        Takt.Dispose()
        Ändern.Close()
        Assert.True(Gespeichert)
        Dim Zeile As DataRow = Sql_ausführen("SELECT ID, Datum, Uhrzeit, Blutzucker, BE FROM Diabetes_Werte_Tabelle").Rows.Cast(Of DataRow).Single()
        ' The unchanged ID shows that the row was updated in place rather than deleted and
        ' inserted anew. Date and time stay as they were.
        Assert.Equal(Rest.Rows(0)("ID"), Zeile("ID"))
        Assert.Equal(Tag, CDate(Zeile("Datum")))
        Assert.Equal({"12:00", "150", "2,5"}, {Zeile("Uhrzeit"), CStr(Zeile("Blutzucker")), CStr(Zeile("BE"))})
    End Sub

    <Fact>
    Public Sub Texttabelle_des_Profils_und_Arztbericht()
        Dim Hauptfenster As Form1 = Angemeldet("Erika")
        Dim Tag As Date = Date.Today.AddDays(-3)
        Werte_eintragen(Tag, "08:00", 100, Tag, "12:30", 150)
        Hauptfenster.DateTimePicker1.Value = Tag
        ' Profil_Text follows the chosen date and TabControl1 page 1.
        Hauptfenster.TabControl1.SelectedIndex = 1
        Dim Zeilen() As String = Hauptfenster.Profil_Text().Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal("Tagesprofil vom " & Tag.ToString("dd.MM.yyyy"), Zeilen(0))
        Assert.Equal({"Blutzucker  Uhrzeit", "100 mg/dl   08:00", "150 mg/dl   12:30", "", Durchschnitt(125)}, _
                     Zeilen.Skip(2).Take(5).Select(Function(z) z.TrimEnd()).ToArray())
        ' 100 mg/dl appears as 5,6 mmol/l. strMaßeinheit is shared state, so it is set back to
        ' mg/dl for everything that runs later.
        Class_Daten.strMaßeinheit = "mmol/l"
        Assert.Contains("5,6 mmol/l  08:00", Hauptfenster.Profil_Text())
        Class_Daten.strMaßeinheit = "mg/dl"

        ' Button5 runs before Arztbericht_Text. The report covers the last 30 days, so both
        ' readings three days back count toward the month average of 125.
        Auslösen(Hauptfenster.Button5)
        Dim Bericht As String = Hauptfenster.Arztbericht_Text()
        Assert.Contains("Benutzername: Erika" & vbCrLf, Bericht)
        Assert.Contains("Monatsdurchschnitt: 125 mg/dl Auf Basis der letzten 30 Tage", Bericht)
        Assert.Contains("Messwerte der letzten 30 Tage", Bericht)
        Assert.Contains(Tag.ToString("dd.MM.yyyy") & "  12:30    150 mg/dl", Bericht)
    End Sub

    <Fact>
    Public Sub Profildiagramm_wird_quer_gedruckt()
        Dim Hauptfenster As Form1 = Angemeldet("Erika")
        Werte_eintragen(Date.Today, "08:00", 100)
        Auslösen(Hauptfenster.Panel1)
        Dim Info As String = Gedrucktes_PDF(Sub() Auslösen(Hauptfenster.Btn_TagesChart_ausdrucken), "pdfinfo")
        Assert.Matches("Pages: +1\n", Info)
        ' pdfinfo reports the size in points. A width of 84x over a height of 59x is A4 (842 ×
        ' 595) turned landscape, printed on one page.
        Assert.Matches("Page size: +84\d x 59\d ", Info)
    End Sub

    <Fact>
    Public Sub Laborcharts_zeigen_die_gespeicherten_Werte()
        Dim Hauptfenster As Form1 = Angemeldet("Erika")
        ' The form built with False takes HbA1c, Fructosamin, Cholesterin, Triglyceride,
        ' Kreatinin, HDL and LDL in txtWerte order. The form built with True takes weight,
        ' systolic, diastolic and pulse.
        For Each Eingabe In {(New frmLaborwerte(False), {"6,8", "250", "210", "150", "1,1", "50", "150"}), (New frmLaborwerte(True), {"72,5", "135", "85", "70"})}
            Eingabe.Item1.dtpDatum.Value = #5/2/2024#
            For i As Integer = 0 To Eingabe.Item2.Length - 1
                Eingabe.Item1.txtWerte(i).Text = Eingabe.Item2(i)
            Next
            Assert.True(Eingabe.Item1.Speichern())
        Next
        Hauptfenster.Diagramme_aktualisieren()

        ' Der älteste Wert ist der erste Punkt; beim Gewicht folgt der von frmNeuerBenutzer.
        With Hauptfenster
            ' The LDL_HDL chart shows the ratio 150 / 50 = 3.0. Blutdruck's first series is the
            ' systolic 135. Legends print the date as dd.MM.yy.
            For Each Diagramm In {(.Chart_HBA1C, 6.8), (.Chart_Fructosamin, 250.0), (.Chart_Cholesterin, 210.0), (.Chart_Triglyceride, 150.0), _
                                  (.Chart_Kreatinin, 1.1), (.Chart_LDL_HDL, 3.0), (.Chart_Blutdruck, 135.0), (.Chart_Körpergewicht, 72.5)}
                Assert.Equal(Diagramm.Item2, Diagramm.Item1.Value(0, 0))
                Assert.Equal("02.05.24", Diagramm.Item1.Legend(0))
            Next
            ' The diastolic 85 is series 1 of the blood pressure chart. The weight chart's second
            ' point is 81.
            Assert.Equal(85.0, .Chart_Blutdruck.Value(1, 0))
            Assert.Equal(81.0, .Chart_Körpergewicht.Value(0, 1))
        End With
    End Sub

    ''' <summary>Der Text rechts neben einer Beschriftung, in der Zeile, die ihr am nächsten liegt, der erste.</summary>
    Private Function Neben(ByVal Gruppe As Control, ByVal Beschriftung As String) As String
        ' First throws if no control has exactly this text. Only controls strictly right of the
        ' label count, so the label itself drops out. Ties on vertical distance go to the leftmost
        ' control.
        Dim Titel As Control = Gruppe.Controls.Cast(Of Control).First(Function(c) c.Text = Beschriftung)
        Return Gruppe.Controls.Cast(Of Control).Where(Function(c) c.Left > Titel.Left).OrderBy(Function(c) Math.Abs(c.Top - Titel.Top)).ThenBy(Function(c) c.Left).First().Text
    End Function

    <Fact>
    Public Sub Laborchart_Druck_zeigt_die_Werte_der_Übersicht()
        Dim Hauptfenster As Form1 = Angemeldet("Erika")
        Werte_eintragen(Date.Today, "08:00", 120)
        ' The date goes in as a yyyy-MM-dd text parameter.
        Sql_ausführen("INSERT INTO Diabetes_Hba1c_Tabelle (BenutzerLoginName, Datum, Hba1c) VALUES ('Erika', ?, 6.8)", Date.Today.ToString("yyyy-MM-dd"))
        Hauptfenster.Diagramme_aktualisieren()
        Dim Gelesen As String() = Nothing
        ' PrintChart öffnet beim Laden den Druckdialog; er wird abgebrochen.
        Dim Takt As Timer = Fenster_bedienen(Sub(Fenster)
                                                 Dim Druck = TryCast(Fenster, PrintChart)
                                                 If Druck IsNot Nothing Then
                                                     Gelesen = {Neben(Druck.GroupBox1, "Benutzername:"), Neben(Druck.GroupBox1, "Body-Mass-Index:"), _
                                                                Neben(Druck.GroupBox2, "Wochendurchschnitt:"), Neben(Druck.GroupBox2, "Berechneter HbA1c:"), Neben(Druck.GroupBox3, "HbA1c:")}
                                                 ElseIf Not TypeOf Fenster Is Form1 Then
                                                     Fenster.Close()
                                                 End If
                                             End Sub)
        ' Wie nach dem Start ist Form1_Load schon gelaufen: Mainform_einblenden zeigt das Fenster danach nur wieder.
        RemoveHandler Hauptfenster.Load, CType([Delegate].CreateDelegate(GetType(EventHandler), Hauptfenster, "Form1_Load"), EventHandler)
        Auslösen(Hauptfenster.PictureBox14)
        Takt.Dispose()
        ' After the print flow from PictureBox14, Form1 is visible again.
        Assert.True(Hauptfenster.Visible)
        Hauptfenster.Close()
        ' The calculated HbA1c comes from the week average 120: (120 + 46,7) / 28,7 ≈ 5,8 %, with
        ' one decimal. The stored 6,8 % appears separately in GroupBox3.
        Assert.Equal({"Erika", "25,00", "120 mg/dl", Format((120 + 46.7) / 28.7, "0.0") & " %", "6,8 %"}, Gelesen)
    End Sub

    <Fact>
    Public Sub Laufschrift_mit_Gruß_Mittelwerten_und_nächstem_Termin()
        Dim Hauptfenster As Form1 = Angemeldet("Max")
        ' The week average is 100 (today only). The month average also includes the value 20 days
        ' back: (100 + 160) / 2 = 130.
        Werte_eintragen(Date.Today, "08:00", 100, Date.Today.AddDays(-20), "08:00", 160)
        Hauptfenster.Diagramme_aktualisieren()
        ' Der ganze Text steht im ToolTip der Laufschrift.
        Dim Laufschrift = Function()
                              ' A mouse move over the ticker sets its tooltip to the whole text.
                              ' The function is called afresh after each change, so it always
                              ' reads the current text.
                              Auslösen(Hauptfenster.PictureBoxNewsticker, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
                              Return Hauptfenster.ToolTip1.GetToolTip(Hauptfenster.PictureBoxNewsticker)
                          End Function
        Assert.Matches("^Guten (Morgen|Tag|Abend) Erika!   \+\+\+   Ihr Wochendurchschnitt: 100 mg/dl   \+\+\+   Ihr Monatsdurchschnitt: 130 mg/dl   \+\+\+   Keine offenen Termine$", Laufschrift())

        ' Bedienen(Of frmTermine) clicks Tab_4_Button1 and then runs the handler on the opened
        ' frmTermine, which adds the appointment and closes the form.
        Bedienen(Of frmTermine)(Sub() Auslösen(Hauptfenster.Tab_4_Button1), _
                                Sub(Termine)
                                    Termine.dtpDatum.Value = Date.Today.AddDays(3)
                                    Termine.dtpUhrzeit.Value = Date.Today.AddHours(9.5)
                                    Termine.txtBezeichnung.Text = "Hausarzt"
                                    Termine.Termin_hinzufügen()
                                    Termine.Close()
                                End Sub)
        ' Once an open appointment exists, the ticker ends with its date, time and name instead of
        ' "Keine offenen Termine".
        Assert.EndsWith("Ihr nächster Termin: " & Date.Today.AddDays(3).ToString("dd.MM.yyyy") & " um 09:30 Uhr: Hausarzt", Laufschrift())
    End Sub

    ''' <summary>Ein geskripteter SMTP-Server auf 127.0.0.1: sammelt, was nach DATA kommt.</summary>
    Private Class SMTP_Server
        ''' <summary>
        ''' Port 0 lets the operating system choose a free port. Port reads the chosen number back
        ''' from LocalEndpoint after Start.
        ''' </summary>
        Public ReadOnly Horcher As New Sockets.TcpListener(IPAddress.Loopback, 0)
        ''' <summary>
        ''' Each entry is the body of one DATA block, with line ends. Adding happens under SyncLock
        ''' because the server thread writes the list.
        ''' </summary>
        Public ReadOnly Nachrichten As New List(Of String)

        Public Sub New()
            Horcher.Start()
            ' As a background thread, the server does not keep the process alive while it blocks
            ' in AcceptTcpClient.
            Dim Bediener As New Threading.Thread(AddressOf Bedienen) With {.IsBackground = True}
            Bediener.Start()
        End Sub

        Public ReadOnly Property Port As Integer
            Get
                Return CType(Horcher.LocalEndpoint, IPEndPoint).Port
            End Get
        End Property

        ''' <summary>
        ''' Serves one connection at a time. It sends the 220 greeting, then one reply per received
        ''' line until the client closes and ReadLine returns Nothing; then it accepts the next
        ''' client.
        ''' </summary>
        Private Sub Bedienen()
            ' The Try spans the whole loop. Once Horcher is stopped, AcceptTcpClient throws and
            ' the Catch ends the thread.
            Try
                Do
                    Using Verbindung As Sockets.TcpClient = Horcher.AcceptTcpClient()
                        Dim Strom As IO.Stream = Verbindung.GetStream()
                        Dim Leser As New IO.StreamReader(Strom, Text.Encoding.ASCII)
                        Dim Antworten = Sub(Text As String)
                                            Dim Bytes() As Byte = System.Text.Encoding.ASCII.GetBytes(Text & vbCrLf)
                                            Strom.Write(Bytes, 0, Bytes.Length)
                                        End Sub
                        Antworten("220 bereit")
                        Dim Zeile As String = Leser.ReadLine()
                        While Zeile IsNot Nothing
                            If Zeile.StartsWith("DATA") Then
                                Antworten("354 weiter")
                                Dim Daten As New System.Text.StringBuilder
                                Zeile = Leser.ReadLine()
                                ' The body ends at a line holding only "." and everything before
                                ' it is collected.
                                While Zeile <> "."
                                    Daten.AppendLine(Zeile)
                                    Zeile = Leser.ReadLine()
                                End While
                                SyncLock Nachrichten
                                    Nachrichten.Add(Daten.ToString())
                                End SyncLock
                                Antworten("250 angenommen")
                            ElseIf Zeile.StartsWith("QUIT") Then
                                Antworten("221 bye")
                            Else
                                ' Every other command, such as EHLO, MAIL or RCPT, gets "250 ok"
                                ' with no checks.
                                Antworten("250 ok")
                            End If
                            Zeile = Leser.ReadLine()
                        End While
                    End Using
                Loop
            Catch ex As Exception
                ' Horcher beendet
            End Try
        End Sub
    End Class

    <Fact>
    Public Sub EMail_Dialog_sendet_über_SMTP()
        Dim Server As New SMTP_Server()
        Class_Daten.EMailAdresseVorgabe = {"erika@example.org", "praxis@example.org", "Blutzuckerwerte"}
        Class_Daten.SMTP_HostName = "127.0.0.1:" & Server.Port
        Class_Daten.SMTP_UserName = ""
        Dim Dialog As New frmEMail("Durchschnitt 125 mg/dl, schöne Grüße")
        ' txtAn takes the second element of EMailAdresseVorgabe.
        Assert.Equal("praxis@example.org", Dialog.txtAn.Text)
        ' Senden returns "" on success.
        Assert.Equal("", Dialog.Senden())
        Dim Nachricht As String = Server.Nachrichten.Single()
        ' The subject and body go out in ISO-8859-1 quoted-printable, so ö becomes =F6, ü =FC and
        ' ß =DF.
        Assert.Contains("Subject: =?iso-8859-1?Q?Blutzuckerwerte?=", Nachricht)
        Assert.Contains("charset=""iso-8859-1""", Nachricht)
        Assert.Contains("sch=F6ne Gr=FC=DFe", Nachricht)

        ' Once the listener stops, the next Senden cannot connect and returns the failure as text
        ' instead of throwing.
        Server.Horcher.Stop()
        Assert.StartsWith("Keine Verbindung zum SMTP-Server", Dialog.Senden())
        Dialog.Dispose()
    End Sub

    <Fact>
    Public Sub Terminerinnerung_meldet_fällige_Termine()
        Dim Hauptfenster As Form1 = Angemeldet("Erika")
        Dim Datum = Function(Tage As Integer) Date.Today.AddDays(Tage).ToString("yyyy-MM-dd")
        ' 1 gestern, 2 heute 00:00, 3 in drei Tagen mit drei Tagen Vorlauf: fällig;
        ' 4 in zehn Tagen mit sieben Tagen Vorlauf, 5 ohne Erinnerung, 6 erledigt: nicht fällig
        Sql_ausführen("INSERT INTO Diabetes_Termine_Tabelle (BenutzerLoginName, Datum_Beginn, Uhrzeit_Beginn, Erinnerung, Status, Bezeichnung) VALUES " & _
                      "('Erika', ?, '10:00', 1, 'Offen', 'Augenarzt'), ('Erika', ?, '00:00', 1, 'Offen', 'Labor'), ('Erika', ?, '09:00', 10, 'Offen', 'Hausarzt'), " & _
                      "('Erika', ?, '09:00', 14, 'Offen', 'Zahnarzt'), ('Erika', ?, '09:00', 0, 'Offen', 'Apotheke'), ('Erika', ?, '09:00', 1, 'Erledigt', 'Fußpflege')", _
                      Datum(-1), Datum(0), Datum(3), Datum(10), Datum(1), Datum(-2))
        ' Loading with open, due appointments switches the monitoring timer on.
        Class_DB_Connection.Termine_laden()
        Assert.True(Hauptfenster.TimerTerminüberwachung.Enabled)
        ' The due IDs come in ID order, each followed by "-": appointments 1, 2 and 3.
        Assert.Equal("1-2-3-", Class_Terminüberwachung.strFälligeIDs_Prüfung())

        Dim Takt As Timer = Fenster_bedienen(AddressOf Meldung_bestätigen)
        ' The tick with confirmed messages sets the three due appointments to Erledigt and stops
        ' the timer. 4 and 5 stay open.
        Auslösen(Hauptfenster.TimerTerminüberwachung, "OnTick")
        Takt.Dispose()
        Assert.False(Hauptfenster.TimerTerminüberwachung.Enabled)
        Dim Status = Sql_ausführen("SELECT Status FROM Diabetes_Termine_Tabelle ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(z) CStr(z(0)))
        Assert.Equal({"Erledigt", "Erledigt", "Erledigt", "Offen", "Offen", "Erledigt"}, Status.ToArray())
        ' Appointment 4 is still open with a reminder, so reloading switches the timer on again.
        Class_DB_Connection.Termine_laden()
        Assert.True(Hauptfenster.TimerTerminüberwachung.Enabled)
    End Sub

End Class
