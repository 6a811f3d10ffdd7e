' Two shared routines read blood sugar readings for the current user (Class_Daten.UserName) from
' Diabetes_Werte_Tabelle over Form1.Mainform.conn and draw them on ChartFX Lite charts of the main
' form. Gesamtprofile_laden draws weekly averages of a chosen half-year as a line on Chart4.
' Zielwertanalyse_laden draws single readings from a 30-day window as bars on Chart3, either
' filtered by or split across the three target values in Class_Daten.intZielwert. Both follow the
' same path: turn a combo box choice into two Jet date literals, run the query with the user name
' as its only parameter, fill the class-level cmd, da and ds (overwritten on each call), set the
' average label, then fill the chart between OpenData and CloseData and scale the Y axis from the
' maximum.
Option Explicit On 
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing

Partial Public Class Class_DB_Connection
#Region "Private "
    ''' <summary>
    ''' Runs only while Class_Daten.TabPageWert is 5. The index chosen in CmbGesamtauswahl picks
    ''' both the year and which half of that year to show. Any failure in the query or chart code is
    ''' caught, the cursor is reset and the full exception text is shown.
    ''' </summary>
    Public Shared Sub Gesamtprofile_laden()
        Cursor.Current = Cursors.WaitCursor
        ' Converting to a short date string and back drops the time of day. The value is only a
        ' starting point, because the loop below overwrites it.
        Dim DatumQ As Date = CDate(DateTime.Now.ToShortDateString)
        Dim Datum As String
        Dim Datum2 As String

        'Datumsabgleich

        If Class_Daten.TabPageWert = 5 Then ' Geannsatt für dieDabgleich der ausgewählten Monate und Jahre
            ' myYear is the current year minus 11, and yearvalue starts at 1. With current year Y,
            ' the first year in the list is therefore Y−10.
            Dim myYear As Integer = DateTime.Now.Year
            myYear -= 11
            Dim yearvalue As Integer = 1
            ' Walks the 24 combo entries as pairs, two halves per year. For example, SelectedIndex
            ' 5 matches t = 6; by then yearvalue has been raised at t = 2 and t = 4 to 3, so the
            ' year is Y−11+3 = Y−8.
            For t As Integer = 1 To 11 * 2 + 2
                If Form1.Mainform.CmbGesamtauswahl.SelectedIndex = t - 1 Then
                    ' The entry text decides the half. Text starting with "Erste" gives 1 January
                    ' to 30 June; any other text gives 1 July to 31 December.
                    If Form1.Mainform.CmbGesamtauswahl.Text.StartsWith("Erste") Then
                        DatumQ = CDate("01.01." & CStr(myYear + yearvalue))
                        ' Jet SQL reads date literals between # signs in month/day/year order. The
                        ' format string builds that literal whatever the local culture is.
                        Datum = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
                        DatumQ = CDate("30.06." & CStr(myYear + yearvalue))
                        Datum2 = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
                    Else
                        DatumQ = CDate("01.07." & CStr(myYear + yearvalue))
                        Datum = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
                        DatumQ = CDate("31.12." & CStr(myYear + yearvalue))
                        Datum2 = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
                    End If
                End If
                ' yearvalue is raised after each even t, so the next pair of entries maps to the
                ' following year.
                If t = 2 Or t = 4 Or t = 6 Or t = 8 Or t = 10 Or t = 12 Or t = 14 _
                Or t = 16 Or t = 18 Or t = 20 Or t = 22 Then yearvalue += 1 ' um das jahr hochzählen zu können
            Next
        Else
            Exit Sub
        End If
        ' Old values are cleared before the try block, so the chart does not keep the previous
        ' range if the query fails.
        Form1.Mainform.Chart4.ClearData(SoftwareFX.ChartFX.Lite.ClearDataFlag.Values)
        Try
            ' Groups the non-zero readings in the date range by Wochenzahl and yields one row per
            ' week holding that week's average. The dates are inserted as literals, and only the
            ' login name is a parameter.
            cmd = New OleDbCommand("Select Wochenzahl, avg(Blutzucker) as Blutzucker " & _
                                        "from Diabetes_Werte_Tabelle " & _
                                        "where Blutzucker > 0 and BenutzerLoginName = ?" & _
                                        " and Datum >= " & Datum & _
                                        "and Datum <= " & Datum2 & " " & _
                                        "GROUP BY Wochenzahl", Form1.Mainform.conn)
            ' If the user name is Nothing, an empty string is bound, so the query then matches
            ' only rows with an empty login name.
            cmd.Parameters.Add("BenutzerLoginName", OleDbType.VarWChar).Value = If(Class_Daten.UserName, "")

            da = New OleDbDataAdapter(cmd)
            ds = New DataSet
            da.Fill(ds)
            ' Label7, the print button and Button7/Button8 are shown or enabled only when at least
            ' one week has data.
            If ds.Tables(0).Rows.Count > 0 Then
                Form1.Mainform.Label7.Visible = True
                Dim tabellek As DataTable = ds.Tables(0)
                ' Compute runs over the weekly rows. The displayed figure is therefore the mean of
                ' the weekly averages, not of the single readings. CInt rounds it before
                ' Maßeinheit_prüfen is applied.
                Form1.Mainform.Label7.Text = "Durchschnittswert : " & CStr(Class_Daten.Maßeinheit_prüfen(CInt(tabellek.Compute("AVG(Blutzucker)", "")))) & " " & Class_Daten.strMaßeinheit
                Form1.Mainform.Btn_GesamtChart_ausdrucken.Visible = True
                Form1.Mainform.Button7.Enabled = True
                Form1.Mainform.Button8.Enabled = True
            Else
                Form1.Mainform.Button7.Enabled = False
                Form1.Mainform.Button8.Enabled = False
                Form1.Mainform.Label7.Visible = False
                Form1.Mainform.Btn_GesamtChart_ausdrucken.Visible = False
            End If

            Dim MyFont As New System.Drawing.Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold, GraphicsUnit.Pixel)
            With Form1.Mainform.Chart4 ' Chart Diagramm

                .Series(0).Color = Color.Red ' Farben 
                .Border = False
                .Chart3D = False ' 3DGrafik
                ' Sets one series with one point per returned week. Every Value assignment must
                ' come between this call and CloseData.
                .OpenData(SoftwareFX.ChartFX.Lite.COD.Values, 1, ds.Tables(0).Rows.Count) ' Anzahl der Werte
                ' With mg/dl the axis labels show whole numbers. Any other unit gets one decimal
                ' place.
                If Class_Daten.strMaßeinheit = "mg/dl" Then
                    .AxisY.LabelsFormat.CustomFormat = "#,##0;"
                Else
                    .AxisY.LabelsFormat.CustomFormat = "#,###.0;"
                End If
                For intRow As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    ' Points keep the row order of the grouped result, and the query has no ORDER
                    ' BY.
                    .Value(0, intRow) = Class_Daten.Maßeinheit_prüfen(CInt(ds.Tables(0).Rows(intRow).Item("Blutzucker"))) ' Einträge der Datenbank werden übernommen
                Next
                .Series(0).Gallery = SoftwareFX.ChartFX.Lite.Gallery.Lines
                .LineWidth = 2
                .CloseData(SoftwareFX.ChartFX.Lite.COD.Values) ' Daten werden geschlossen
                .InsideColor = Color.White
                .BackColor = Color.WhiteSmoke
                .PointLabelColor = Color.Black
                .TopGap = 20
                .AxisY.Visible = True
                .Grid = SoftwareFX.ChartFX.Lite.ChartGrid.Horizontal
                .PointLabels = True
                .Font = MyFont
                Dim tabelle As DataTable = ds.Tables(0)
                If tabelle.Rows.Count > 0 Then
                    ' Axis headroom depends on the unit. For example, a highest weekly average of
                    ' 180 in mg/dl gives an axis from 20 to 200. The other unit adds 2 and starts
                    ' at 2.
                    Dim Höchstwert As Integer = CInt(Class_Daten.Maßeinheit_prüfen(CInt(tabelle.Compute("MAX(Blutzucker)", ""))))
                    If Class_Daten.strMaßeinheit = "mg/dl" Then
                        .AxisY.Max = Höchstwert + 20
                        .AxisY.Min = 20
                    Else
                        .AxisY.Max = Höchstwert + 2
                        .AxisY.Min = 2
                    End If
                Else
                    ' With no rows, both axis limits are set to 0.
                    .AxisY.Max = 0
                    .AxisY.Min = 0
                End If
                ' Each point is labelled with its week number, in the same order as the values.
                For intRow As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    .Legend(intRow) = CStr(ds.Tables(0).Rows(intRow).Item("Wochenzahl"))
                Next
                .AxisY.Title.Text = "Durchschnittswerte" 'Vertikale Achsenbezeichnung
                .AxisX.Title.Text = "Blutzucker-Wochendurchschnitte für den Zeitraum: " & Form1.Mainform.CmbGesamtauswahl.Text 'Horizontale Achsenbezeichnung
                .ToolBar = True
            End With
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Auswahl picks the view. 1 shows all readings split into four colour-coded series; 2 shows
    ''' readings at or below intZielwert(0); 3 shows readings near intZielwert(1); 4 shows readings
    ''' at or above intZielwert(2). The period comes from the text of CmbMonatsauswahl.
    ''' </summary>
    Public Shared Sub Zielwertanalyse_laden(ByVal Auswahl As Integer)
        Cursor.Current = Cursors.WaitCursor
        ' Both dates start at today without a time part. Each window is then moved back in 30-day
        ' steps.
        Dim DatumQ As Date = CDate(DateTime.Now.ToShortDateString)
        Dim DatumE As Date = CDate(DateTime.Now.ToShortDateString)
        Dim DatumQ2 As String
        Dim DatumE2 As String

        'Datumsabgleich
        If Form1.Mainform.CmbMonatsauswahl.Text = "" Or _
        Form1.Mainform.CmbMonatsauswahl.Text = "1 Monat zurück" Then ' Geannsatt für dieDabgleich der ausgewählten Monate und Jahre
            ' An empty selection is treated as "1 Monat zurück" and written back, so the combo
            ' shows the period that is actually used.
            Form1.Mainform.CmbMonatsauswahl.Text = "1 Monat zurück"
            ' "n Monate zurück" means the 30-day window from today − 30·n to today − 30·(n−1). For
            ' example, "3 Monate zurück" covers today−90 to today−60, both ends inclusive.
            DatumQ = DatumQ.AddDays(-30)
            DatumQ2 = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
            DatumE = DatumE.AddDays(0)
            DatumE2 = "#" & Format(DatumE, "MM\/dd\/yyyy") & "#"
        ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "2 Monate zurück" Then
            DatumQ = DatumQ.AddDays(-60)
            DatumQ2 = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
            DatumE = DatumE.AddDays(-30)
            DatumE2 = "#" & Format(DatumE, "MM\/dd\/yyyy") & "#"
        ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "3 Monate zurück" Then
            DatumQ = DatumQ.AddDays(-90)
            DatumQ2 = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
            DatumE = DatumE.AddDays(-60)
            DatumE2 = "#" & Format(DatumE, "MM\/dd\/yyyy") & "#"
        ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "4 Monate zurück" Then
            DatumQ = DatumQ.AddDays(-120)
            DatumQ2 = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
            DatumE = DatumE.AddDays(-90)
            DatumE2 = "#" & Format(DatumE, "MM\/dd\/yyyy") & "#"
        ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "5 Monate zurück" Then
            DatumQ = DatumQ.AddDays(-150)
            DatumQ2 = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
            DatumE = DatumE.AddDays(-120)
            DatumE2 = "#" & Format(DatumE, "MM\/dd\/yyyy") & "#"
        ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "6 Monate zurück" Then
            DatumQ = DatumQ.AddDays(-180)
            DatumQ2 = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
            DatumE = DatumE.AddDays(-150)
            DatumE2 = "#" & Format(DatumE, "MM\/dd\/yyyy") & "#"
        ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "7 Monate zurück" Then
            DatumQ = DatumQ.AddDays(-210)
            DatumQ2 = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
            DatumE = DatumE.AddDays(-180)
            DatumE2 = "#" & Format(DatumE, "MM\/dd\/yyyy") & "#"
        ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "8 Monate zurück" Then
            DatumQ = DatumQ.AddDays(-240)
            DatumQ2 = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
            DatumE = DatumE.AddDays(-210)
            DatumE2 = "#" & Format(DatumE, "MM\/dd\/yyyy") & "#"
        ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "9 Monate zurück" Then
            DatumQ = DatumQ.AddDays(-270)
            DatumQ2 = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
            DatumE = DatumE.AddDays(-240)
            DatumE2 = "#" & Format(DatumE, "MM\/dd\/yyyy") & "#"
        ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "10 Monate zurück" Then
            DatumQ = DatumQ.AddDays(-300)
            DatumQ2 = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
            DatumE = DatumE.AddDays(-270)
            DatumE2 = "#" & Format(DatumE, "MM\/dd\/yyyy") & "#"
        ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "11 Monate zurück" Then
            DatumQ = DatumQ.AddDays(-330)
            DatumQ2 = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
            DatumE = DatumE.AddDays(-300)
            DatumE2 = "#" & Format(DatumE, "MM\/dd\/yyyy") & "#"
        ElseIf Form1.Mainform.CmbMonatsauswahl.Text = "12 Monate zurück" Then
            DatumQ = DatumQ.AddDays(-360)
            DatumQ2 = "#" & Format(DatumQ, "MM\/dd\/yyyy") & "#"
            DatumE = DatumE.AddDays(-330)
            DatumE2 = "#" & Format(DatumE, "MM\/dd\/yyyy") & "#"
        Else
            ' Any other combo text leaves without querying or touching the chart.
            Exit Sub
        End If
        ' The chart is cleared only once the period is known.
        Form1.Mainform.Chart3.ClearData(SoftwareFX.ChartFX.Lite.ClearDataFlag.Values)
        Try
            ' The user name is bound as a parameter in each branch. The target values and dates
            ' are concatenated into the SQL text.
            If Auswahl = 1 Then
                cmd = New OleDbCommand("Select Blutzucker, Wochenzahl from Diabetes_Werte_Tabelle " & _
                                           "where Blutzucker  > 0 and " & _
                                           " BenutzerLoginName = ?" & _
                                           " and Datum >= " & DatumQ2 & _
                                           " and Datum <= " & DatumE2 & _
                                           " ORDER BY Datum, Uhrzeit", Form1.Mainform.conn)
                cmd.Parameters.Add("BenutzerLoginName", OleDbType.VarWChar).Value = If(Class_Daten.UserName, "")
            ElseIf Auswahl = 2 Then
                ' This branch has no "Blutzucker > 0" condition, so zero entries within the period
                ' are included. The same holds for branch 4.
                cmd = New OleDbCommand("Select Blutzucker, Wochenzahl from Diabetes_Werte_Tabelle " & _
                                          "where Blutzucker <= " & CStr(Class_Daten.intZielwert(0)) & " and " & _
                                          "BenutzerLoginName = ?" & _
                                          " and Datum >= " & DatumQ2 & _
                                          " and Datum <= " & DatumE2 & _
                                          " ORDER BY Datum, Uhrzeit", Form1.Mainform.conn)
                cmd.Parameters.Add("BenutzerLoginName", OleDbType.VarWChar).Value = If(Class_Daten.UserName, "")
            ElseIf Auswahl = 3 Then
                ' The band is exclusive on both ends and its limits are rounded by CInt. For
                ' example, intZielwert(1) = 120 gives 120/1.15 ≈ 104.35 → 104 and 120·1.15 = 138,
                ' so readings from 105 to 137 are returned.
                cmd = New OleDbCommand("Select Blutzucker, Wochenzahl from Diabetes_Werte_Tabelle " & _
                                              "where Blutzucker > " & CStr(CInt(Class_Daten.intZielwert(1) / 1.15)) & _
                                              " and Blutzucker < " & CStr(CInt(Class_Daten.intZielwert(1) * 1.15)) & _
                                              " and BenutzerLoginName = ?" & _
                                              " and Datum >= " & DatumQ2 & _
                                              " and Datum <= " & DatumE2 & _
                                              " ORDER BY Datum, Uhrzeit", Form1.Mainform.conn)
                cmd.Parameters.Add("BenutzerLoginName", OleDbType.VarWChar).Value = If(Class_Daten.UserName, "")
            ElseIf Auswahl = 4 Then
                cmd = New OleDbCommand("Select Blutzucker, Wochenzahl from Diabetes_Werte_Tabelle " & _
                                              "where Blutzucker >= " & CStr(Class_Daten.intZielwert(2)) & _
                                              " and BenutzerLoginName = ?" & _
                                              " and Datum >= " & DatumQ2 & _
                                              " and Datum <= " & DatumE2 & _
                                              " ORDER BY Datum, Uhrzeit", Form1.Mainform.conn)
                cmd.Parameters.Add("BenutzerLoginName", OleDbType.VarWChar).Value = If(Class_Daten.UserName, "")
            End If
            da = New OleDbDataAdapter(cmd)
            ds = New DataSet
            da.Fill(ds)
            ' The half-year chart's average label and print button are hidden so they do not
            ' appear on this view.
            Form1.Mainform.Label7.Visible = False
            Form1.Mainform.Btn_GesamtChart_ausdrucken.Visible = False
            Dim myFont As New System.Drawing.Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold, GraphicsUnit.Pixel)
            If ds.Tables(0).Rows.Count > 0 Then
                Form1.Mainform.Label6.Visible = True
                Dim tabellek As DataTable = ds.Tables(0)
                ' Unlike the half-year view, this average is taken over the individual readings in
                ' the result.
                Form1.Mainform.Label6.Text = "Durchschnittswert : " & CStr(Class_Daten.Maßeinheit_prüfen(CInt(tabellek.Compute("AVG(Blutzucker)", "")))) & " " & Class_Daten.strMaßeinheit
                Form1.Mainform.Btn_MonatsChart_ausdrucken.Visible = True
            Else
                Form1.Mainform.Label6.Visible = False
                Form1.Mainform.Btn_MonatsChart_ausdrucken.Visible = False
            End If

            With Form1.Mainform.Chart3
                ' A single-filter view uses one bar series, coloured blue, green or red to match
                ' its target value.
                If Auswahl > 1 Then
                    .Series(0).Gallery = SoftwareFX.ChartFX.Lite.Gallery.Bars
                    If Auswahl = 2 Then
                        .Series(0).Color = Color.Blue
                    ElseIf Auswahl = 3 Then
                        .Series(0).Color = Color.Green
                    ElseIf Auswahl = 4 Then
                        .Series(0).Color = Color.Red
                    End If
                Else
                    ' The series indices are fixed: 0 is upper (red), 1 is middle (green), 2 is
                    ' lower (blue) and 3 is the rest (gray). The classification loop below writes
                    ' to these same indices.
                    .Series(2).Color = Color.Blue
                    .Series(1).Color = Color.Green
                    .Series(0).Color = Color.Red
                    .Series(3).Color = Color.Gray
                    .Series(0).Gallery = SoftwareFX.ChartFX.Lite.Gallery.Bars
                    .Series(1).Gallery = SoftwareFX.ChartFX.Lite.Gallery.Bars
                    .Series(2).Gallery = SoftwareFX.ChartFX.Lite.Gallery.Bars
                    .Series(3).Gallery = SoftwareFX.ChartFX.Lite.Gallery.Bars
                    .SerLeg(2) = "Unterer Zielwert"
                    .SerLeg(1) = "Mittlerer Zielwert"
                    .SerLeg(0) = "Oberer Zielwert"
                    .SerLeg(3) = "Restliche Werte"
                    .SerLegBox = True
                End If
                .AxisY.Visible = True
                .Stacked = SoftwareFX.ChartFX.Lite.Stacked.None
                .PointLabels = False ' Anzeigen der Benutzer
                .Chart3D = False ' 3DGrafik
                .Border = False
                ' Four series are opened for the split view and one for the filtered views. Each
                ' reading is one point position.
                .OpenData(SoftwareFX.ChartFX.Lite.COD.Values, If(Auswahl > 1, 1, 4), ds.Tables(0).Rows.Count) ' Anzahl der Werte

                For intRow As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    If Auswahl > 1 Then
                        .Value(0, intRow) = Class_Daten.Maßeinheit_prüfen(CInt(ds.Tables(0).Rows(intRow).Item("Blutzucker")))
                    Else
                        ' In the split view each reading is written to exactly one series, with
                        ' lower checked first, then upper, then the middle band. Readings that fit
                        ' none go to series 3.
                        If ds.Tables(0).Rows(intRow).Item("Blutzucker") <= Class_Daten.intZielwert(0) Then
                            .Value(2, intRow) = Class_Daten.Maßeinheit_prüfen(CInt(ds.Tables(0).Rows(intRow).Item("Blutzucker")))
                        ElseIf ds.Tables(0).Rows(intRow).Item("Blutzucker") >= Class_Daten.intZielwert(2) Then
                            .Value(0, intRow) = Class_Daten.Maßeinheit_prüfen(CInt(ds.Tables(0).Rows(intRow).Item("Blutzucker")))
                        ElseIf ds.Tables(0).Rows(intRow).Item("Blutzucker") >= CInt(Class_Daten.intZielwert(1) / 1.15) _
                            And ds.Tables(0).Rows(intRow).Item("Blutzucker") <= CInt(Class_Daten.intZielwert(1) * 1.15) Then
                            ' The middle-band limits here are inclusive, unlike the exclusive
                            ' limits in query 3. With intZielwert(1) = 120, readings of exactly
                            ' 104 or 138 are green here but are absent from view 3.
                            .Value(1, intRow) = Class_Daten.Maßeinheit_prüfen(CInt(ds.Tables(0).Rows(intRow).Item("Blutzucker")))
                        Else
                            .Value(3, intRow) = Class_Daten.Maßeinheit_prüfen(CInt(ds.Tables(0).Rows(intRow).Item("Blutzucker")))
                        End If
                    End If
                Next ' wenn der blutzucker stimmt dann wird er angezeigt

                .LineWidth = 2
                .CloseData(SoftwareFX.ChartFX.Lite.COD.Values)

                .InsideColor = Color.White
                .BackColor = Color.WhiteSmoke
                .PointLabelColor = Color.Black
                .TopGap = 20
                .Grid = SoftwareFX.ChartFX.Lite.ChartGrid.Horizontal
                .Font = myFont
                Dim tabelle As DataTable = ds.Tables(0)
                If tabelle.Rows.Count > 0 Then
                    ' The Y axis is scaled as in Gesamtprofile_laden, from the highest single
                    ' reading plus 20 (mg/dl) or plus 2.
                    Dim Höchstwert As Integer = CInt(Class_Daten.Maßeinheit_prüfen(CInt(tabelle.Compute("MAX(Blutzucker)", ""))))
                    If Class_Daten.strMaßeinheit = "mg/dl" Then
                        .AxisY.Max = Höchstwert + 20
                        .AxisY.Min = 20
                    Else
                        .AxisY.Max = Höchstwert + 2
                        .AxisY.Min = 2
                    End If
                Else
                    .AxisY.Max = 0
                    .AxisY.Min = 0
                End If
                ' Every reading is labelled with its week number, so several neighbouring bars
                ' share the same label.
                For intRow As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    .Legend(intRow) = CStr(ds.Tables(0).Rows(intRow).Item("Wochenzahl"))
                Next
                .AxisY.Title.Text = "Blutzuckerwerte" 'Vertikale Achsenbezeichnung
                .AxisX.Title.Text = "Zeitraum der Messung gruppiert nach Woche" 'Horizontale Achsenbezeichnung
                .ToolBar = True
            End With
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.ToString)
        End Try

    End Sub
#End Region
End Class
