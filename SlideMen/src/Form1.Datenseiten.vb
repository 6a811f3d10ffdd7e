Imports System.Data.OleDb
Imports SoftwareFX.ChartFX.Lite

''' <summary>
''' Die Datenseiten des Hauptfensters: Profile, Drucken, Text und E-Mail, Info- und Hilfefenster,
''' Laufschrift und Terminerinnerung.
''' </summary>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>Was die Monatsseite zeigt: 0 das Monatsprofil, 1 bis 4 die Zielwertanalyse.</summary>
    Private intZielwertauswahl As Integer

#Region "Profile"

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Tab index 0 becomes TabPageWert 1, for which Profil_laden has no Case, and indices 1 to
        ' 4 become 2 to 5, which pick the day, week, month and half-year profiles.
        Class_Daten.TabPageWert = TabControl1.SelectedIndex + 1
        Class_DB_Connection.Tab_Abfrage = True
        ' Any tab change resets the month page to the monthly profile, so a target-value analysis
        ' picked earlier is not reloaded when the month tab is opened again.
        intZielwertauswahl = 0
        Profil_laden()
    End Sub

    ''' <summary>Lädt das Profil der offenen Seite neu und gibt den Datenbestand zurück, den es zeigt (Nothing ohne Profil).</summary>
    Private Function Profil_laden() As DataSet
        ' Clearing ds first means a page without a Case, such as TabPageWert 1, returns Nothing
        ' instead of the data of the page shown before. Profil_Text relies on this.
        Class_DB_Connection.ds = Nothing
        Select Case Class_Daten.TabPageWert
            Case 2 : Class_DB_Connection.Tagesprofil_laden()
            Case 3 : Class_DB_Connection.Wochenprofil_laden()
            Case 4
                ' On the month page, intZielwertauswahl 0 loads the monthly profile, and 1 to 4
                ' load the target-value analysis for the button that set it.
                If intZielwertauswahl = 0 Then Class_DB_Connection.Monatsprofil_laden() Else Class_DB_Connection.Zielwertanalyse_laden(intZielwertauswahl)
            Case 5 : Class_DB_Connection.Gesamtprofile_laden()
        End Select
        Return Class_DB_Connection.ds
    End Function

    Private Sub btn_Blutzucker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Blutzucker.Click, btn_Insulin.Click, btn_Blutzucker_Insulin.Click
        ' The position of the sender in this array plus one gives the display mode: 1 for blood
        ' sugar, 2 for insulin, 3 for both.
        Class_Daten.Tagesprofil_Anzeige = Array.IndexOf(New Button() {btn_Blutzucker, btn_Insulin, btn_Blutzucker_Insulin}, sender) + 1
        Class_DB_Connection.Tagesprofil_laden()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' Reloads with the display mode already stored in Tagesprofil_Anzeige, so changing the
        ' date keeps the chosen view.
        Class_DB_Connection.Tagesprofil_laden()
    End Sub

    ''' <summary>Der neueste Tag mit Blutzuckerwerten kommt in DateTimePicker1 und wird als Blutzuckerprofil gezeigt.</summary>
    Private Sub btn_letzter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_letzter.Click
        ' Rows come newest first, so Rows(0) is the latest day. Only values of 20 or more count.
        ' Appending "" turns a Nothing user name into an empty string for the parameter.
        Dim dtLetzter As DataTable = Tabelle_lesen("Select Datum from Diabetes_Werte_Tabelle where Blutzucker >= 20 and BenutzerLoginName = ? order by Datum desc", Class_Daten.UserName & "")
        If dtLetzter.Rows.Count = 0 Then
            MessageBox.Show("Es sind noch keine Blutzuckerwerte eingetragen.", "Keine Blutzuckerwerte", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The mode is set before the date because setting DateTimePicker1.Value can raise
        ' ValueChanged, which loads at once with the stored mode.
        Class_Daten.Tagesprofil_Anzeige = 1
        DateTimePicker1.Value = CDate(dtLetzter.Rows(0).Item("Datum"))
        ' ValueChanged fires only when the date actually changes, so this call makes sure the
        ' profile is loaded even when the picker already showed that day.
        Class_DB_Connection.Tagesprofil_laden()
    End Sub

    ''' <summary>Die sechs Zeitfenster des Wochenprofils: alles, 00–07, 07–12, 12–16, 16–20 und 20–24 Uhr.</summary>
    Private Sub btnWoche_Zeit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWoche_Zeit_alles.Click, btnWoche_Zeit_00_07.Click, btnWoche_Zeit_07_12.Click, btnWoche_Zeit_12_16.Click, btnWoche_Zeit_16_20.Click, btnWoche_Zeit_20_00.Click
        ' Six boundaries define five consecutive windows plus the whole day.
        Dim Grenzen() As String = {"00:00", "07:00", "12:00", "16:00", "20:00", "23:59"}
        Dim i As Integer = Array.IndexOf(New Button() {btnWoche_Zeit_alles, btnWoche_Zeit_00_07, btnWoche_Zeit_07_12, btnWoche_Zeit_12_16, btnWoche_Zeit_16_20, btnWoche_Zeit_20_00}, sender)
        ' Button 0 covers the whole day: Grenzen(0) to Grenzen(5), 00:00 to 23:59. Button i from 1
        ' to 5 uses Grenzen(i-1) to Grenzen(i). For example, i = 2 gives 07:00 to 12:00 and i = 5
        ' gives 20:00 to 23:59.
        strUhrzeit_von = Grenzen(If(i = 0, 0, i - 1))
        strUhrzeit_bis = Grenzen(If(i = 0, 5, i))
        Class_DB_Connection.Wochenprofil_laden()
    End Sub

    Private Sub CmbAuswahl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbWochenauswahl.SelectedIndexChanged, CmbMonatsauswahl.SelectedIndexChanged, CmbGesamtauswahl.SelectedIndexChanged
        ' Picking a new month returns the month page to the monthly profile. The week and
        ' half-year combos only reload.
        If sender Is CmbMonatsauswahl Then intZielwertauswahl = 0
        Profil_laden()
    End Sub

    Private Sub btnZielwert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZielwert_alles.Click, btnZielwert_unten.Click, btnZielwert_mitte.Click, btnZielwert_oben.Click
        ' Buttons map to 1 to 4, the non-zero values that make Profil_laden load the analysis
        ' rather than the monthly profile.
        intZielwertauswahl = Array.IndexOf(New Button() {btnZielwert_alles, btnZielwert_unten, btnZielwert_mitte, btnZielwert_oben}, sender) + 1
        Class_DB_Connection.Zielwertanalyse_laden(intZielwertauswahl)
    End Sub

    ''' <summary>
    ''' Füllt CmbGesamtauswahl mit den 22 Halbjahren von vor zehn Jahren bis heute, wie
    ''' Gesamtprofile_laden sie über den Index liest, und wählt das laufende Halbjahr.
    ''' </summary>
    Public Sub Halbjahre_eintragen()
        CmbGesamtauswahl.Items.Clear()
        ' Eleven years, each adding two entries, give 22 items with indices 0 to 21. The current
        ' year's halves are always at 20 and 21.
        For Jahr As Integer = Date.Today.Year - 10 To Date.Today.Year
            CmbGesamtauswahl.Items.Add("Erstes Halbjahr " & Jahr)
            CmbGesamtauswahl.Items.Add("Zweites Halbjahr " & Jahr)
        Next
        ' July to December selects index 21, the second half of the current year. January to June
        ' selects 20, the first half.
        CmbGesamtauswahl.SelectedIndex = If(Date.Today.Month > 6, 21, 20)
    End Sub

#End Region

#Region "Drucken, Text und E-Mail"

    Private Sub Btn_Chart_ausdrucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_TagesChart_ausdrucken.Click, Btn_WochenChart_ausdrucken.Click, Btn_MonatsChart_ausdrucken.Click, Btn_GesamtChart_ausdrucken.Click
        ' The button's position selects the chart at the same position in the array below, so both
        ' arrays must keep the order day, week, month, half-year.
        Dim i As Integer = Array.IndexOf(New Button() {Btn_TagesChart_ausdrucken, Btn_WochenChart_ausdrucken, Btn_MonatsChart_ausdrucken, Btn_GesamtChart_ausdrucken}, sender)
        ' Die Profildiagramme sind breiter als eine Seite im Hochformat.
        Class_Chart_print.Landscape_print = True
        Class_Chart_print.PrintForm(New Chart() {Chart1, Chart2, Chart3, Chart4}(i))
    End Sub

    Private Sub Tabelle_drucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Tabellenformat.Click, Button8.Click
        ' Prints the open profile as a text table. If no profile page is open, Profil_Text returns
        ' an empty string.
        Text_drucken(Profil_Text())
    End Sub

    Private Sub Tabelle_senden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WochenChart_Textformat.Click, Button3.Click, Button7.Click
        ' A form shown with ShowDialog is not disposed when it closes, so Dispose follows the
        ' dialog explicitly.
        Dim EMail As New frmEMail(Profil_Text())
        EMail.ShowDialog(Me)
        EMail.Dispose()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Prints the doctor's report built by Arztbericht_Text rather than a profile.
        Text_drucken(Arztbericht_Text())
    End Sub

    ''' <summary>Druckt einen Text über Class_Drucken auf dem Standarddrucker.</summary>
    Public Sub Text_drucken(ByVal strText As String)
        Try
            ' The text is stored on Class_Drucken before Print is called. Any exception from
            ' either step is reported in a message box instead of propagating.
            Class_Drucken.strDruckString = strText
            Class_Drucken.PrintDocument1.Print()
        Catch ex As Exception
            MessageBox.Show("Der Text konnte nicht gedruckt werden:" & vbCrLf & ex.Message, "Drucken", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>Die Werte des offenen Profils als Texttabelle mit Überschrift und Durchschnittswert.</summary>
    Public Function Profil_Text() As String
        ' The profile is reloaded here, so the text reflects the current combo and date
        ' selections, not an earlier load.
        Dim dsProfil As DataSet = Profil_laden()
        If dsProfil Is Nothing Then Return ""
        ' Reaching this line means Profil_laden returned data, which happens only for TabPageWert
        ' 2 to 5. So i runs from 0 to 3 and indexes Titel and Durchschnitt in the order day, week,
        ' month, half-year.
        Dim i As Integer = Class_Daten.TabPageWert - 2
        Dim Titel() As String = {"Tagesprofil vom " & Format(DateTimePicker1.Value, "dd.MM.yyyy"), _
                                 "Wochenprofil: " & CmbWochenauswahl.Text & ", " & strUhrzeit_von & " bis " & strUhrzeit_bis & " Uhr", _
                                 "Monatsprofil: " & CmbMonatsauswahl.Text, "Halbjahresprofil: " & CmbGesamtauswahl.Text}
        Dim Durchschnitt() As Label = {Label23, Label5, Label6, Label7}
        ' The average label's text is appended only when the table has rows, so an empty profile
        ' gets a title and headers but no average.
        Return Tabelle_Text(dsProfil.Tables(0), Titel(i)) & If(dsProfil.Tables(0).Rows.Count > 0, vbCrLf & Durchschnitt(i).Text & vbCrLf, "")
    End Function

    ''' <summary>
    ''' Eine Tabelle als Text mit Überschrift, Spaltenköpfen und einer Zeile je Datensatz; die Spalten
    ''' sind so breit wie ihr längster Eintrag. Blutzucker steht in der eingestellten Maßeinheit.
    ''' </summary>
    Public Function Tabelle_Text(ByVal dt As DataTable, ByVal strTitel As String) As String
        Dim Zeilen As New List(Of String())
        Dim Kopf(dt.Columns.Count - 1) As String
        For s As Integer = 0 To dt.Columns.Count - 1
            Dim Name As String = dt.Columns(s).ColumnName
            ' Columns named Wert_0 to Wert_3 get the headings Blutzucker, IE-1, IE-2 and IE-3 from
            ' the digit after "Wert_". For example, Wert_2 gives IE-2. Other names pass through,
            ' with Wochenzahl shortened to Woche.
            Kopf(s) = If(Name.StartsWith("Wert_"), {"Blutzucker", "IE-1", "IE-2", "IE-3"}(CInt(Name.Substring(5))), Name.Replace("Wochenzahl", "Woche"))
        Next
        Zeilen.Add(Kopf)
        For Each Zeile As DataRow In dt.Rows
            Dim Felder(dt.Columns.Count - 1) As String
            For s As Integer = 0 To dt.Columns.Count - 1
                Dim Wert As Object = Zeile(s)
                ' DBNull becomes an empty cell, so missing values leave gaps instead of throwing
                ' in the conversions below.
                If IsDBNull(Wert) Then
                    Felder(s) = ""
                ElseIf TypeOf Wert Is Date Then
                    Felder(s) = Format(Wert, "dd.MM.yyyy")
                ElseIf Kopf(s) = "Blutzucker" Then
                    ' Blood sugar 0 is printed as an empty cell. Other values pass through
                    ' Class_Daten.Maßeinheit_prüfen and get the unit text appended.
                    Felder(s) = If(CDbl(Wert) = 0, "", Class_Daten.Maßeinheit_prüfen(Wert) & " " & Class_Daten.strMaßeinheit)
                Else
                    ' Doubles are rounded to one decimal. For example, 123.456 becomes 123.5.
                    ' Other values are converted with CStr as they are.
                    Felder(s) = CStr(If(TypeOf Wert Is Double, Math.Round(CDbl(Wert), 1), Wert))
                End If
            Next
            Zeilen.Add(Felder)
        Next
        Dim Text As New System.Text.StringBuilder(strTitel & vbCrLf & vbCrLf)
        For Each Felder As String() In Zeilen
            Dim Zeile As String = ""
            For s As Integer = 0 To Felder.Length - 1
                Dim Breite As Integer = 0
                ' Each column is as wide as its longest entry across the header and all rows. For
                ' example, header "Datum" (5) and dates like "01.02.2020" (10) give width 10,
                ' padded to 12 with two spaces of gap.
                For Each Andere As String() In Zeilen
                    Breite = Math.Max(Breite, Andere(s).Length)
                Next
                Zeile &= Felder(s).PadRight(Breite + 2)
            Next
            ' TrimEnd removes the padding after the last column, so lines do not end in spaces.
            Text.Append(Zeile.TrimEnd() & vbCrLf)
        Next
        Return Text.ToString
    End Function

    ''' <summary>
    ''' Der Arztbericht: die Werte der Übersicht mit ihren Überschriften und die Messwerte der letzten
    ''' 30 Tage als Tabelle.
    ''' </summary>
    Public Function Arztbericht_Text() As String
        Dim Text As New System.Text.StringBuilder("Arztbericht vom " & Date.Today.ToString("dd.MM.yyyy") & vbCrLf & vbCrLf)
        ' The five label groups of the overview are written in this order, each followed by a
        ' blank line.
        For Each Werte As Label() In New Label()() {Class_Labels_erstellen.lbl_Persönliche_Werte, Class_Labels_erstellen.lbl_Medikamente_Information, _
                                                     Class_Labels_erstellen.lbl_Korrekturfaktor_Information, Class_Labels_erstellen.lbl_Laborwerte_Werte, _
                                                     Class_Labels_erstellen.lbl_Durchschnittswerte_Information}
            For Each Wert As Label In Werte
                ' Empty value labels are skipped. For the others, Zeile_Text collects every text
                ' in that row of the panel, not just the value.
                If Wert.Text <> "" Then Text.Append(Zeile_Text(Wert) & vbCrLf)
            Next
            Text.Append(vbCrLf)
        Next
        ' Aliasing the value columns as Wert_0 to Wert_3 lets Tabelle_Text give them readable
        ' headings and apply the blood-sugar formatting to Wert_0. The date parameter includes the
        ' day 30 days before today.
        Dim dtWerte As DataTable = Tabelle_lesen("Select Datum, Uhrzeit, Blutzucker as Wert_0, IE_1 as Wert_1, IE_2 as Wert_2, IE_3 as Wert_3, BE " & _
                                                 "from Diabetes_Werte_Tabelle where BenutzerLoginName = ? and Datum >= ? order by Datum, Uhrzeit", _
                                                 Class_Daten.UserName & "", Date.Today.AddDays(-30))
        Return Text.ToString & Tabelle_Text(dtWerte, "Messwerte der letzten 30 Tage")
    End Function

    ''' <summary>Alle Texte in der Zeile eines Wertelabels auf seinem Panel (Überschrift, Wert, Hinweis), von links nach rechts.</summary>
    Private Function Zeile_Text(ByVal Wert As Label) As String
        ' A SortedList keyed by Left puts the texts in left-to-right order. Two labels at the same
        ' Left keep only the text of the later one.
        Dim Teile As New SortedList(Of Integer, String)
        For Each Element As Control In Wert.Parent.Controls
            ' Only labels whose Top equals the value label's Top exactly count as the same row.
            ' Empty texts are left out, so they add no extra spaces.
            If TypeOf Element Is Label AndAlso Element.Top = Wert.Top AndAlso Element.Text <> "" Then Teile(Element.Left) = Element.Text
        Next
        Return String.Join(" ", Teile.Values)
    End Function

    ''' <summary>Druckt HbA1c (PictureBox14) oder Fructosamin (PictureBox15) über PrintChart, wie PictureBox16 das Cholesterin.</summary>
    Private Sub PictureBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click, PictureBox15.Click
        ' The sender decides the dataset, the field name, the display name and below the table
        ' name. HbA1c is the PictureBox14 case and Fructosamin is the other.
        Dim dsLabor As DataSet = If(sender Is PictureBox14, ds_temp_hba1c, ds_temp_Fructosamin)
        Dim strFeld As String = If(sender Is PictureBox14, "Hba1c", "Fructosamin")
        Dim strName As String = If(sender Is PictureBox14, "HbA1c", "Fructosamin")
        Mainform_ausblenden()
        chartprint = New PrintChart()
        chartprint.strFeldname_1 = strFeld
        chartprint.strNameDaten = strName
        chartprint.ds = dsLabor
        ' chartprint.ds and the form's dataset are the same object, so this rename stays on the
        ' form's table. Tables(0) must exist before the click.
        chartprint.ds.Tables(0).TableName = If(sender Is PictureBox14, "Diabetes_Hba1c_Tabelle", "Diabetes_Fructosamin_Tabelle")
        Werte_übergeben()
        ' Only the number of rows beyond 10 is passed on, never a negative value. For example, 25
        ' rows give 15 and 8 rows give 0.
        chartprint.intCountDatenmenge = Math.Max(0, dsLabor.Tables(0).Rows.Count - 10)
        chartprint.Label17.Text = strName
        chartprint.ShowDialog()

        ' ShowDialog blocks until the chart window closes. The dialog is then disposed and the
        ' main window shown again.
        chartprint.Dispose()
        Mainform_einblenden()
        ' The ticker timer is turned back on only if the ticker was running. Otherwise its Enabled
        ' state is left as it is.
        If Newsticker_gestartet = True Then
            TimNewsticker.Enabled = True
        End If
    End Sub

#End Region

#Region "Einträge löschen und ändern, Übersicht"

    ''' <summary>Button1 listet die Einträge des gewählten Tages zum Löschen, Button2 zum Ändern.</summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click
        Dim Einträge As New frmDatensatz_löschen
        ' Only the date part of the picker is passed, without its time of day.
        Einträge.Datum_löschen = DateTimePicker1.Value.Date
        ' The same dialog serves both buttons. Ändern is True only for Button2.
        Einträge.Ändern = sender Is Button2
        Einträge.ShowDialog(Me)
        Einträge.Dispose()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Diagramme_aktualisieren()
    End Sub

    ''' <summary>Die Kacheln der Übersicht öffnen Tages-, Wochen-, Monats- und Halbjahresprofil.</summary>
    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Click, Panel2.Click, Panel3.Click, Panel4.Click, Label1.Click, Label2.Click, Label3.Click, Label4.Click
        Dim Kachel As Control = CType(sender, Control)
        ' A click on a tile's label counts as a click on the panel that contains it.
        If TypeOf Kachel Is Label Then Kachel = Kachel.Parent
        ' Panel1 to Panel4 select tabs 1 to 4. This raises TabControl1_SelectedIndexChanged, which
        ' sets TabPageWert to 2 to 5 and loads that profile. A sender not in the array gives 0,
        ' the first tab.
        TabControl1.SelectedIndex = Array.IndexOf(New Panel() {Panel1, Panel2, Panel3, Panel4}, Kachel) + 1
    End Sub

    ''' <summary>Die Info-Symbole neben den Laborwerten zeigen die Erklärung in der Reihenfolge der Überschriften.</summary>
    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click, PictureBox9.Click, PictureBox10.Click, PictureBox11.Click, PictureBox12.Click, PictureBox13.Click
        Dim Infos() As Panel = {Panel_HBA1C_Info, Panel_Fructosamin_Info, Panel_Cholesterin_Info, Panel_Eiweiß_im_Urin_Info, Panel_Augenhintergrund_Info, Panel_Blutdruck_Info}
        Dim i As Integer = Array.IndexOf(New PictureBox() {PictureBox8, PictureBox9, PictureBox10, PictureBox11, PictureBox12, PictureBox13}, sender)
        For Each Info As Panel In Infos
            ' Only the chosen info panel stays visible, and the other five are hidden, so two
            ' explanations never overlap.
            Info.Visible = Info Is Infos(i)
        Next
        ' BringToFront keeps the panel above the other controls it overlaps.
        Infos(i).BringToFront()
    End Sub

    Private Sub Panel_Info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_HBA1C_Info.Click, Panel_Fructosamin_Info.Click, Panel_Cholesterin_Info.Click, Panel_Eiweiß_im_Urin_Info.Click, Panel_Augenhintergrund_Info.Click, Panel_Blutdruck_Info.Click, _
                                                                                                Label8.Click, Label9.Click, Label10.Click, Label11.Click, Label12.Click, Label13.Click
        Dim Info As Control = CType(sender, Control)
        ' Clicking the text of an info panel closes the panel itself, not just the label.
        If TypeOf Info Is Label Then Info = Info.Parent
        Info.Visible = False
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click, PictureBox5.Click, PictureBox6.Click, PictureBox21.Click
        Dim Hilfe() As String = { _
            "Hier stehen Ihre persönlichen Daten. Sie ändern sie im Menü ""Benutzer"" unter ""Benutzer bearbeiten"". Der Body-Mass-Index wird aus dem zuletzt eingetragenen Körpergewicht und Ihrer Körpergröße berechnet.", _
            "Hier stehen Ihre Medikamente und Ihre persönlichen Insulin-Korrekturfaktoren für die einzelnen Tageszeiten. Sie ändern sie im Menü ""Benutzer"" unter ""Benutzer bearbeiten"".", _
            "Die Durchschnittswerte werden aus Ihren Blutzuckerwerten berechnet; der graue Hinweis nennt jeweils den Zeitraum. Der berechnete HbA1c folgt aus dem Durchschnitt der letzten 90 Tage, der Zielwert zeigt den Anteil der Messungen im mittleren Zielbereich.", _
            "Oben wählen Sie die Funktionen des Programms, unten die Seiten mit Ihren Daten: Übersicht, Tages-, Wochen-, Monats- und Halbjahresprofil und Laborwerte. Ein Klick auf die Laufschrift hält sie an oder startet sie wieder."}
        ' The icons are in the same order as the help texts above, so icon i shows text i.
        Dim i As Integer = Array.IndexOf(New PictureBox() {PictureBox4, PictureBox5, PictureBox6, PictureBox21}, sender)
        MessageBox.Show(Hilfe(i), "Schnelle Hilfe", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    ''' <summary>Die BMI-Stufen, nach denen Persoenliche_Daten_laden den Body-Mass-Index bewertet.</summary>
    Private Sub PicBox_Emotions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_Emotions.Click, lblBMI_Erklärung.Click
        MessageBox.Show("Der Body-Mass-Index ist das Körpergewicht in kg geteilt durch das Quadrat der Körpergröße in m." & vbCrLf & vbCrLf & _
                        "bis 18:" & vbTab & "Untergewicht" & vbCrLf & "19 bis 25:" & vbTab & "Normal bis niedrig" & vbCrLf & _
                        "26 bis 29:" & vbTab & "Mittelmäßig" & vbCrLf & "30 bis 40:" & vbTab & "Hoch bis sehr hoch" & vbCrLf & _
                        "über 40:" & vbTab & "Extrem hoch", "Body-Mass-Index", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub PictureBox2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        ' MouseMove fires many times while the pointer moves. Tooltip_setzen keeps this from
        ' resetting the tooltip on every event.
        Tooltip_setzen(PictureBox2, "Angemeldet: " & Class_Daten.UserName)
    End Sub

    Private Sub Tooltip_setzen(ByVal Element As Control, ByVal strText As String)
        ' The tooltip is set only when its text changes, so repeated calls with the same text
        ' leave the shown tooltip alone.
        If ToolTip1.GetToolTip(Element) <> strText Then ToolTip1.SetToolTip(Element, strText)
    End Sub

    Private Sub Form1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Class_Daten.Kopfleiste_zeichnen(Me, e)
    End Sub

#End Region

#Region "Laufschrift und Terminerinnerung"

    ''' <summary>Baut den Text der Laufschrift: Gruß, Wochen- und Monatsdurchschnitt, nächster offener Termin.</summary>
    Public Sub Lauftext_erstellen()
        ' Indices 1 and 2 of the average labels hold the week and month averages. An empty label
        ' becomes "keine Werte" below.
        Dim Woche As String = Class_Labels_erstellen.lbl_Durchschnittswerte_Information(1).Text
        Dim Monat As String = Class_Labels_erstellen.lbl_Durchschnittswerte_Information(2).Text
        ' Before 11:00 the greeting is Guten Morgen, from 11:00 to 17:59 it is Guten Tag, and from
        ' 18:00 it is Guten Abend. For example, 10:59 gives Guten Morgen and 18:00 gives Guten
        ' Abend.
        strLauftext = If(Date.Now.Hour < 11, "Guten Morgen", If(Date.Now.Hour < 18, "Guten Tag", "Guten Abend")) & " " & _
                      Class_Labels_erstellen.lbl_Persönliche_Werte(1).Text & "!   +++   Ihr Wochendurchschnitt: " & If(Woche = "", "keine Werte", Woche) & _
                      "   +++   Ihr Monatsdurchschnitt: " & If(Monat = "", "keine Werte", Monat) & "   +++   "
        ' Open appointments from today on are sorted by date and time, so Rows(0) is the next one.
        ' Appointments from earlier today are still included, because only the date is compared.
        Dim dtTermin As DataTable = Tabelle_lesen("Select Datum_Beginn, Uhrzeit_Beginn, Bezeichnung from Diabetes_Termine_Tabelle " & _
                                                  "where BenutzerLoginName = ? and Status = 'Offen' and Datum_Beginn >= ? order by Datum_Beginn, Uhrzeit_Beginn", _
                                                  Class_Daten.UserName & "", Date.Today)
        If dtTermin.Rows.Count > 0 Then
            strLauftext &= "Ihr nächster Termin: " & Termin_Text(dtTermin.Rows(0))
        Else
            strLauftext &= "Keine offenen Termine"
        End If
    End Sub

    Private Function Termin_Text(ByVal Termin As DataRow) As String
        ' The date is formatted as dd.MM.yyyy. The time and the description are inserted as
        ' stored.
        Return Format(Termin("Datum_Beginn"), "dd.MM.yyyy") & " um " & Termin("Uhrzeit_Beginn") & " Uhr: " & Termin("Bezeichnung")
    End Function

    ''' <summary>Schiebt strLauftext bei jedem Takt zwei Pixel nach links durch PictureBoxNewsticker und beginnt danach von rechts.</summary>
    Private Sub TimNewsticker_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimNewsticker.Tick
        ' The bitmap is rebuilt whenever the ticker box changes size. Math.Max keeps both sides at
        ' least 1 pixel, since a Bitmap cannot have a zero dimension.
        If Image_Laufschrift Is Nothing OrElse Image_Laufschrift.Size <> PictureBoxNewsticker.ClientSize Then
            Image_Laufschrift = New Bitmap(Math.Max(1, PictureBoxNewsticker.ClientSize.Width), Math.Max(1, PictureBoxNewsticker.ClientSize.Height))
        End If
        graphic = Graphics.FromImage(Image_Laufschrift)
        graphic.Clear(PictureBoxNewsticker.BackColor)
        ' The text width is measured on every tick, so a rebuilt strLauftext scrolls with its new
        ' length right away.
        intTextbreite = CInt(graphic.MeasureString(strLauftext & "", Schriftart).Width)
        intPosition -= 2
        ' When the text has fully left on the left, or is past the right edge after a resize, it
        ' restarts at the right edge. For example, with a 400-pixel box and 600-pixel text, it
        ' restarts after moving from 400 to -602.
        If intPosition < -intTextbreite Or intPosition > Image_Laufschrift.Width Then intPosition = Image_Laufschrift.Width
        ' The text is centred vertically in the box from the font height.
        Position = New Point(intPosition, (Image_Laufschrift.Height - Schriftart.Height) \ 2)
        graphic.DrawString(strLauftext & "", Schriftart, Brush, Position)
        ' The Graphics is disposed on every tick. The bitmap is kept and reused.
        graphic.Dispose()
        PictureBoxNewsticker.Image = Image_Laufschrift
        ' The same bitmap object is assigned each tick, so Invalidate is what makes the box
        ' repaint with the new frame.
        PictureBoxNewsticker.Invalidate()
    End Sub

    Private Sub PictureBoxNewsticker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNewsticker.Click
        ' Each click toggles the flag and the timer together. The chart handlers later read this
        ' flag to decide whether to restart the timer.
        Newsticker_gestartet = Not Newsticker_gestartet
        TimNewsticker.Enabled = Newsticker_gestartet
    End Sub

    Private Sub PictureBoxNewsticker_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxNewsticker.MouseMove
        Tooltip_setzen(PictureBoxNewsticker, strLauftext)
    End Sub

    ''' <summary>
    ''' Für fällige Termine hält die Überwachung an, ein Ton erklingt und jeder Termin wird einzeln
    ''' gemeldet, mit dem Angebot, ihn als erledigt zu markieren. Termine_laden startet sie wieder.
    ''' </summary>
    Private Sub TimerTerminüberwachung_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTerminüberwachung.Tick
        Dim strIDs As String = Class_Terminüberwachung.strFälligeIDs_Prüfung()
        ' An empty result means nothing is due. The timer then keeps running and checks again on
        ' the next tick.
        If strIDs = "" Then Exit Sub
        ' The timer is stopped before any message box opens, so no further ticks raise more
        ' reminders while the dialogs wait for an answer.
        TimerTerminüberwachung.Enabled = False
        Class_Terminüberwachung.Sound_abspielen()
        ' IDs are separated by "-". RemoveEmptyEntries ignores leading, trailing or doubled
        ' dashes. Each part must be numeric, or CInt throws.
        For Each strID As String In strIDs.Split(New Char() {"-"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim dtTermin As DataTable = Tabelle_lesen("Select Datum_Beginn, Uhrzeit_Beginn, Bezeichnung from Diabetes_Termine_Tabelle where ID = ?", CInt(strID))
            ' AndAlso shows the reminder only when the ID still exists, so a deleted appointment
            ' is skipped without a message.
            If dtTermin.Rows.Count > 0 AndAlso MessageBox.Show("Termin am " & Termin_Text(dtTermin.Rows(0)) & vbCrLf & vbCrLf & "Möchten Sie den Termin als erledigt markieren?", _
                                                              "Terminerinnerung", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                ' Only a Yes answer marks the appointment as done. With No it stays Offen.
                Befehl_ausführen("UPDATE Diabetes_Termine_Tabelle set Status = 'Erledigt' where ID = ?", CInt(strID))
            End If
        Next
        ' The ticker text is rebuilt, so an appointment just marked as done no longer appears as
        ' the next appointment.
        Lauftext_erstellen()
    End Sub


#End Region

End Class
