' Loads the two blood-sugar trend charts for the week and month tabs of the main form. Each
' routine runs only when Class_Daten.TabPageWert names its own tab. It turns the combo box choice
' into a date window, queries Diabetes_Werte_Tabelle through Form1.Mainform.conn for the logged-in
' user, and fills a ChartFX Lite line chart, an average label and the print buttons from the
' result. The weekly chart plots every single reading inside the form's time-of-day window, while
' the monthly chart plots one averaged value per date. Both routines assign cmd, da and ds rather
' than declaring them, so each call replaces the objects from the previous query.
Option Explicit On 
Option Strict Off
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Drawing
Imports SoftwareFX.ChartFX.Lite
Imports System.Data


Partial Public Class Class_DB_Connection

#Region "Chart Wochenprofil laden"

    ''' <summary>
    ''' Weekly profile: fills Chart2 with every reading of the chosen week whose Uhrzeit lies
    ''' between strUhrzeit_von and strUhrzeit_bis. Nothing at all happens unless TabPageWert is 3,
    ''' so calls made while another tab is shown are ignored.
    ''' </summary>
    Public Shared Sub Wochenprofil_laden()

        'Nur, wenn entsprechendes Tabpage klicklt aktiviert
        If Class_Daten.TabPageWert = 3 Then

            'Cursor Wartezeichen einschalten 
            Cursor.Current = Cursors.WaitCursor

            ' Chart Control leeren und initialisieren  
            Form1.Mainform.Chart2.ClearData(SoftwareFX.ChartFX.Lite.ClearDataFlag.DataOnly)

            ' ToShortDateString followed by CDate drops the time part, so both bounds start at
            ' today's midnight and the AddDays offsets below count whole calendar days.
            Dim Datum_von As DateTime = CDate(DateTime.Now().ToShortDateString())
            Dim Datum_bis As DateTime = CDate(DateTime.Now().ToShortDateString())
            ' strDatum_von and strDatum_bis become Jet date literals such as #03/07/2024#. The backslash keeps "/"
            ' literal, so the current culture's date separator is not used, and Jet reads the text
            ' inside # as month/day/year.
            Dim strDatum_von As String
            Dim strDatum_bis As String

            ' Zeitraum je nach Auswahl festlegen
            If Form1.Mainform.CmbWochenauswahl.Text = "" Or Form1.Mainform.CmbWochenauswahl.Text = "1 Woche zurück" Then
                Form1.Mainform.CmbWochenauswahl.Text = "1 Woche zurück"
                '... als Wochenprofil anzeigen (also letzte 7 Tage)
                'Datum als Variable festlegen
                Datum_von = Datum_von.AddDays(-7)
                Datum_bis = Datum_bis.AddDays(0)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbWochenauswahl.Text = "2 Wochen zurück" Then
                ' From here on, choice n spans today-7n through today-(7n-6): seven inclusive days
                ' ending the day before the next newer window starts. For '2 Wochen zurück' on the
                ' 20th of a month, that is the 6th through the 12th, right before the 13th-20th
                ' window of the first choice.
                Datum_von = Datum_von.AddDays(-14)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-8)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbWochenauswahl.Text = "3 Wochen zurück" Then
                Datum_von = Datum_von.AddDays(-21)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-15)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbWochenauswahl.Text = "4 Wochen zurück" Then
                Datum_von = Datum_von.AddDays(-28)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-22)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbWochenauswahl.Text = "5 Wochen zurück" Then
                Datum_von = Datum_von.AddDays(-35)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-29)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbWochenauswahl.Text = "6 Wochen zurück" Then
                Datum_von = Datum_von.AddDays(-42)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-36)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbWochenauswahl.Text = "7 Wochen zurück" Then
                Datum_von = Datum_von.AddDays(-49)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-43)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbWochenauswahl.Text = "8 Wochen zurück" Then
                Datum_von = Datum_von.AddDays(-56)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-50)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbWochenauswahl.Text = "9 Wochen zurück" Then
                Datum_von = Datum_von.AddDays(-63)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-57)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbWochenauswahl.Text = "10 Wochen zurück" Then
                Datum_von = Datum_von.AddDays(-70)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-64)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbWochenauswahl.Text = "11 Wochen zurück" Then
                Datum_von = Datum_von.AddDays(-77)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-71)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbWochenauswahl.Text = "12 Wochen zurück" Then
                Datum_von = Datum_von.AddDays(-84)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-78)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            Else
                'nichts machen
                Exit Sub
            End If

            ' Any combo text not matched above has already returned, leaving Chart2 cleared but
            ' empty. Past this point strDatum_von and strDatum_bis are always set.
            Try
                'OleDb-Objekt anlegegn, Befehlstring einsetzen
                cmd = New OleDbCommand("Select Blutzucker, Datum " & _
               "from Diabetes_Werte_Tabelle " & _
               "where Blutzucker >= 20 and Uhrzeit >= ? and Uhrzeit <= ? and BenutzerLoginName = ? and Datum >= " & strDatum_von & " and Datum <= " & strDatum_bis & " ORDER BY Datum, Uhrzeit", Form1.Mainform.conn)
                ' OleDb binds ? placeholders by position, not by name, so these three Add calls
                ' must stay in the order the SQL text uses: Uhrzeit_von, Uhrzeit_bis,
                ' BenutzerLoginName. Appending "" turns a Nothing value into an empty string, so
                ' each parameter always has a value.
                cmd.Parameters.Add(New OleDbParameter("@Uhrzeit_von", Form1.Mainform.strUhrzeit_von & ""))
                cmd.Parameters.Add(New OleDbParameter("@Uhrzeit_bis", Form1.Mainform.strUhrzeit_bis & ""))
                cmd.Parameters.Add(New OleDbParameter("@BenutzerLoginName", Class_Daten.UserName & ""))
                ' cmd, da and ds are assigned here, not declared, so each call overwrites what an
                ' earlier query left in them. Fill opens conn for the query if it is closed and
                ' closes it again afterwards.
                da = New OleDbDataAdapter(cmd)
                ds = New DataSet()
                da.Fill(ds)

                ' Applied to Chart2 further down, after the data is loaded.
                Dim font As New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold, GraphicsUnit.Point)

                'E-Mail versenden, Ausdruck Buttons nur zeichnen, wenn Messergebnisse vorhanden
                If ds.Tables(0).Rows.Count > 0 Then

                    ' Label5 shows the mean of all returned readings, each reading weighted
                    ' equally. With zero rows the label and both buttons are hidden, but the chart
                    ' below is still set up, with zero points.
                    Form1.Mainform.Label5.Visible = True
                    Dim dt As DataTable = ds.Tables(0)

                    'Berechnung Durchschnittswerte
                    Form1.Mainform.Label5.Text = "Durchschnittswert : " & Class_Daten.Maßeinheit_prüfen(dt.Compute("AVG(Blutzucker)", "")) & " " & Class_Daten.strMaßeinheit

                    'Buttons anzeigen: Chart ausdrucken, Chart als Textformat (E-Mail)
                    Form1.Mainform.Btn_WochenChart_ausdrucken.Visible = True
                    Form1.Mainform.Btn_WochenChart_Textformat.Enabled = True

                    'Ansonsten Buttons ausblenden
                Else
                    Form1.Mainform.Label5.Visible = False
                    Form1.Mainform.Btn_WochenChart_ausdrucken.Visible = False
                    Form1.Mainform.Btn_WochenChart_Textformat.Enabled = False
                End If


                'Chart-Einstellungen: Linie rot, kein Chart-Border, kein 3D Modus
                With Form1.Mainform.Chart2
                    .Series(0).Color = Color.Red
                    .Border = False
                    .Chart3D = False

                    'ChartFX öffnen
                    .OpenData(COD.Values, 1, ds.Tables(0).Rows.Count)

                    ' OpenData above sized Chart2 for one series with one point per row. Values
                    ' must be written before CloseData, and both loops use count as the point
                    ' index in the query's Datum, Uhrzeit order.
                    Dim count As Integer

                    ' Wenn Maßeinheit = mg/dl, Nachkommastellen nicht anzeigen
                    If Class_Daten.strMaßeinheit = "mg/dl" Then
                        ' For mg/dl the labels are whole numbers with thousands grouping; any
                        ' other unit gets one decimal place.
                        .AxisY.LabelsFormat.CustomFormat = "#,##0;"
                    Else    ' Sonst eine Nachkommastelle anzeigen
                        .AxisY.LabelsFormat.CustomFormat = "#,###.0;"
                    End If

                    'Messwerte eintragen
                    For count = 0 To ds.Tables(0).Rows.Count - 1

                        ' CInt converts the stored Blutzucker to an Integer before it is passed to
                        ' Maßeinheit_prüfen, so point count is row count of the table.
                        .Value(0, count) = Class_Daten.Maßeinheit_prüfen(CInt(ds.Tables(0).Rows(count).Item("Blutzucker")))

                    Next

                    'Zeichentyp auswählen
                    .Series(0).Gallery = Gallery.Lines
                    ' LineWidth and Gallery are set while data is open, and the look-and-feel
                    ' properties follow after CloseData.
                    .LineWidth = 2
                    'ChartFX schließen
                    .CloseData(COD.Values)
                    .InsideColor = Color.White                 ' Plothintergrund weiss
                    .BackColor = Color.WhiteSmoke               ' Aussenhintergrund remos
                    .PointLabelColor = Color.Black              ' Beschriftung schwarz
                    ' TopGap leaves room above the plot so the point labels of the highest values
                    ' stay visible.
                    .TopGap = 20                                ' Messwerte oben sehen
                    .AxisY.Visible = True                      ' Tick-Marks anzeigen
                    .Grid = ChartGrid.Horizontal                ' Gitternetzlinien anzeigen
                    .PointLabels = True                         ' Messwerte anzeigen
                    .Font = font                                ' Neue Schriftart

                    'Berechnung Maximalwert
                    Dim dt_Max As DataTable = ds.Tables(0)

                    ' dt_Max is the same table as ds.Tables(0). For mg/dl the axis runs from 20 up
                    ' to the largest value plus 20, so a maximum of 180 gives 20 to 200. For the
                    ' other unit the floor and margin are 2, so a maximum of 9 gives 2 to 11.
                    ' Blutzucker_max is an Integer, so any fractional checked value is rounded
                    ' before the margin is added.
                    If dt_Max.Rows.Count > 0 Then
                        Dim Blutzucker_max As Integer = Class_Daten.Maßeinheit_prüfen(dt_Max.Compute("MAX(Blutzucker)", ""))

                        If Class_Daten.strMaßeinheit = "mg/dl" Then
                            'Zagenunten und obenheitliche Darstellung der Balken
                            .AxisY.Max = Blutzucker_max + 20 ' Max. Messwert soll unter niedriigsten Balken + Abstand sein
                            .AxisY.Min = 20 ' Min. Messwert soll immer 20 sein
                        Else
                            .AxisY.Max = Blutzucker_max + 2 ' Max. Messwert soll unter niedriigsten Balken + Abstand sein
                            .AxisY.Min = 2 ' Min. Messwert soll immer 2 sein
                        End If
                    Else
                        ' Reached only with no rows, which sets both axis limits to 0.
                        .AxisY.Max = 0
                        .AxisY.Min = 0
                    End If

                    'Datum eintragen
                    For count = 0 To ds.Tables(0).Rows.Count - 1
                        ' Each point is labelled with day and month only, so several readings from
                        ' the same day repeat the same label along the X axis.
                        .Legend(count) = Format(ds.Tables(0).Rows(count).Item("Datum"), "dd.MM")
                    Next

                    'Werte-Titel Y-Achse eintragen
                    .AxisY.Title.Text = "Blutzuckerwerte"

                    'Werte-Titel X-Achse eintragen
                    ' The title repeats the time-of-day bounds used as query parameters, so the
                    ' chart states which readings it includes.
                    .AxisX.Title.Text = "Datum der Messergebnisse für den Zeitraum zwischen " & Form1.Mainform.strUhrzeit_von & " Uhr und " & Form1.Mainform.strUhrzeit_bis & " Uhr"
                    ' Turns on ChartFX's own toolbar above the plot.
                    .ToolBar = True
                End With


                'Cursor zurücksetzen
                Cursor.Current = Cursors.Default

            Catch ex As Exception
                'Cursor zurücksetzen
                Cursor.Current = Cursors.Default
                ' Any failure in the query or the chart setup resets the cursor and shows the full
                ' exception text in a message box. The chart keeps whatever had been written to it
                ' before the failure.
                MessageBox.Show(ex.ToString())
            End Try

        End If

    End Sub

#End Region

#Region "Chart Monatsprofil laden"

    ''' <summary>
    ''' Monthly profile: fills Chart3 with one averaged value per date of the chosen 30-day window,
    ''' taken from all of the user's readings regardless of time of day. Runs only when TabPageWert
    ''' is 4.
    ''' </summary>
    Public Shared Sub Monatsprofil_laden()

        'Nur, wenn entsprechendes Tabpage klicklt aktiviert
        If Class_Daten.TabPageWert = 4 Then

            'Cursor Wartezeichen einschalten 
            Cursor.Current = Cursors.WaitCursor

            ' Chart Control leeren und initialisieren  
            Form1.Mainform.Chart3.ClearData(SoftwareFX.ChartFX.Lite.ClearDataFlag.DataOnly)
            ' Same trimming as in the weekly routine: both bounds start at today's midnight, so
            ' the offsets count whole days.
            Dim Datum_von As DateTime = CDate(DateTime.Now().ToShortDateString())
            Dim Datum_bis As DateTime = CDate(DateTime.Now().ToShortDateString())
            Dim strDatum_von As String
            Dim strDatum_bis As String

            ' Zeitraum je nach Auswahl festlegen
            If Form1.Mainform.CmbMonatsauswahl.Text = "" Or Form1.Mainform.CmbMonatsauswahl.Text = "1 Monat zurück" Then
                ' An empty box is filled with the first choice so the first load shows the most
                ' recent 30 days.
                Form1.Mainform.CmbMonatsauswahl.Text = "1 Monat zurück"
                'Datum als Variable festlegen
                Datum_von = Datum_von.AddDays(-30)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                ' AddDays(-0) leaves today as the upper bound, so the first window covers 31
                ' calendar days.
                Datum_bis = Datum_bis.AddDays(-0)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "2 Monate zurück" Then
                Datum_von = Datum_von.AddDays(-60)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-30)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "3 Monate zurück" Then
                Datum_von = Datum_von.AddDays(-90)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-60)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "4 Monate zurück" Then
                Datum_von = Datum_von.AddDays(-120)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-90)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "5 Monate zurück" Then
                Datum_von = Datum_von.AddDays(-150)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-120)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "6 Monate zurück" Then
                Datum_von = Datum_von.AddDays(-180)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-150)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "7 Monate zurück" Then
                Datum_von = Datum_von.AddDays(-210)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-180)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "8 Monate zurück" Then
                Datum_von = Datum_von.AddDays(-240)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-210)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "9 Monate zurück" Then
                Datum_von = Datum_von.AddDays(-270)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-240)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "10 Monate zurück" Then
                Datum_von = Datum_von.AddDays(-300)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-270)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "11 Monate zurück" Then
                Datum_von = Datum_von.AddDays(-330)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-300)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"

            ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "12 Monate zurück" Then
                Datum_von = Datum_von.AddDays(-360)
                '...Datum von
                strDatum_von = "#" & Format(Datum_von, "MM\/dd\/yyyy") & "#"
                Datum_bis = Datum_bis.AddDays(-330)
                '...Datum bis
                strDatum_bis = "#" & Format(Datum_bis, "MM\/dd\/yyyy") & "#"
            Else
                'nichts machen
                Exit Sub

            End If

            ' Unlike the weekly query, there is no time-of-day filter, and only rows with
            ' Blutzucker above 0 count. GROUP BY Datum merges all readings sharing a Datum value
            ' into one averaged row, sorted by date, so the point count equals the number of
            ' distinct dates that have readings.
            Try
                Dim strSql As String = "Select Datum, avg(Blutzucker) as Blutzucker " & _
                "from Diabetes_Werte_Tabelle " & _
                "where Blutzucker > 0 and BenutzerLoginName = ? and Datum >= " & strDatum_von & " and Datum <= " & strDatum_bis & " GROUP BY Datum ORDER BY Datum"

                'OleDb-Objekt anlegegn, Befehlstring einsetzen
                cmd = New OleDbCommand(strSql, Form1.Mainform.conn)
                ' Only one ? remains in strSql, so this single parameter fills it. The date bounds
                ' are already part of the text.
                cmd.Parameters.Add(New OleDbParameter("@BenutzerLoginName", Class_Daten.UserName & ""))
                da = New OleDbDataAdapter(cmd)
                ds = New DataSet()
                ' Fill names the result table Diabetes_Werte_Tabelle, but the code below still
                ' reaches it as ds.Tables(0).
                da.Fill(ds, "Diabetes_Werte_Tabelle")
                Dim font As New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold, GraphicsUnit.Point)

                'Label und Buttons anzeigen
                If ds.Tables(0).Rows.Count > 0 Then

                    ' Label6 averages the per-date averages, so each date counts equally no matter
                    ' how many readings it had. Days averaging 150 (from 100 and 200) and 120 show
                    ' 135, where the raw mean of 100, 200 and 120 would be 140. Only the print
                    ' button is toggled here; the weekly chart also toggles a text-format button.
                    Form1.Mainform.Label6.Visible = True
                    Dim dt As DataTable = ds.Tables(0)

                    'Berechnung Durchschnittswerte
                    Form1.Mainform.Label6.Text = "Durchschnittswert : " & Class_Daten.Maßeinheit_prüfen(dt.Compute("AVG(Blutzucker)", "")) & " " & Class_Daten.strMaßeinheit

                    'Buttons anzeigen: Chart ausdrucken
                    Form1.Mainform.Btn_MonatsChart_ausdrucken.Visible = True

                    'Ansonsten Buttons ausblenden
                Else
                    Form1.Mainform.Label6.Visible = False
                    Form1.Mainform.Btn_MonatsChart_ausdrucken.Visible = False
                End If


                'Chart-Einstellungen: Linie rot, kein Chart-Border, kein 3D Modus
                With Form1.Mainform.Chart3
                    .Series(0).Color = Color.Red
                    .Border = False
                    .Chart3D = False

                    'ChartFX öffnen
                    .OpenData(COD.Values, 1, ds.Tables(0).Rows.Count)

                    ' Points are written between OpenData and CloseData, one per grouped date, in
                    ' date order.
                    Dim count As Integer

                    ' Wenn Maßeinheit = mg/dl, Nachkommastellen nicht anzeigen
                    If Class_Daten.strMaßeinheit = "mg/dl" Then
                        .AxisY.LabelsFormat.CustomFormat = "#,##0;"
                    Else    ' Sonst eine Nachkommastelle anzeigen
                        .AxisY.LabelsFormat.CustomFormat = "#,###.0;"
                    End If

                    'Messwerte eintragen
                    For count = 0 To ds.Tables(0).Rows.Count - 1

                        ' There is no CInt here: the daily average is passed to Maßeinheit_prüfen
                        ' as the query returned it.
                        .Value(0, count) = Class_Daten.Maßeinheit_prüfen(ds.Tables(0).Rows(count).Item("Blutzucker"))

                    Next

                    'Zeichentyp auswählen
                    .Series(0).Gallery = Gallery.Lines
                    .LineWidth = 2
                    'ChartFX schließen
                    .CloseData(COD.Values)

                    .InsideColor = Color.White              ' Plothintergrund weiss
                    .BackColor = Color.WhiteSmoke           ' Aussenhintergrund remos
                    .PointLabelColor = Color.Black          ' Beschriftung schwarz
                    .TopGap = 20                            ' Messwerte oben sehen
                    .AxisY.Visible = True                  ' Tick-Marks anzeigen
                    .Grid = ChartGrid.Horizontal            ' Gitternetzlinien anzeigen
                    .PointLabels = True                     ' Messwerte anzeigen
                    .Font = font                            ' Neue Schriftart

                    'Berechnung Maximalwert
                    Dim dt_Max As DataTable = ds.Tables(0)

                    ' This is the weekly axis rule applied to the largest daily average. If that
                    ' checked value is 152.4 mg/dl, the Integer holds 152 and the axis runs from
                    ' 20 to 172.
                    If dt_Max.Rows.Count > 0 Then
                        Dim Blutzucker_max As Integer = Class_Daten.Maßeinheit_prüfen(dt_Max.Compute("MAX(Blutzucker)", ""))
                        If Class_Daten.strMaßeinheit = "mg/dl" Then
                            'Zagenunten und obenheitliche Darstellung der Balken
                            .AxisY.Max = Blutzucker_max + 20 ' Max. Messwert soll unter niedriigsten Balken + Abstand sein
                            .AxisY.Min = 20 ' Min. Messwert soll immer 20 sein
                        Else
                            .AxisY.Max = Blutzucker_max + 2 ' Max. Messwert soll unter niedriigsten Balken + Abstand sein
                            .AxisY.Min = 2 ' Min. Messwert soll immer 2 sein
                        End If
                    Else
                        .AxisY.Max = 0
                        .AxisY.Min = 0
                    End If

                    'Datum eintragen
                    For count = 0 To ds.Tables(0).Rows.Count - 1
                        ' Each grouped row yields one point, so each day-and-month label appears
                        ' once per date.
                        .Legend(count) = Format(ds.Tables(0).Rows(count).Item("Datum"), "dd.MM")
                    Next

                    'Werte-Titel Y-Achse eintragen
                    .AxisY.Title.Text = "Durchschnittswerte"
                    'Werte-Titel X-Achse eintragen
                    .AxisX.Title.Text = "Ihre Blutzucker-Tagesdurchschnitte für den gewählten Zeitraum"

                    ' Turns on ChartFX's own toolbar above the plot.
                    .ToolBar = True
                End With

                'Cursor zurücksetzen
                Cursor.Current = Cursors.Default

            Catch ex As Exception
                'Cursor zurücksetzen
                Cursor.Current = Cursors.Default
                MessageBox.Show(ex.ToString())
                ' After a failure the connection is closed if it is still open, so conn is left
                ' closed once the message box has been dismissed.
                If Form1.Mainform.conn.State = ConnectionState.Open Then Form1.Mainform.conn.Close()
            End Try

        End If

    End Sub

#End Region

End Class
