Imports System.Data.OleDb
Imports SoftwareFX.ChartFX
Partial Public Class Class_DB_Connection

    '### Insulinsorten: Spalte 1 die Art (1 Normal-, 2 Verzögerungs-, 3 weiteres Insulin), Spalte 2 der Name
    Public Shared Function Insulinsorten() As DataSet
        Dim dsInsulin As New DataSet
        Try
            ' Rows come sorted by Insulinart and then Bezeichnung, so entries of one kind stay
            ' together.
            Dim daInsulin As New OleDbDataAdapter(New OleDbCommand("Select ID, Insulinart, Bezeichnung from Diabetes_Insulin_Tabelle order by Insulinart, Bezeichnung", Form1.Mainform.conn))
            daInsulin.Fill(dsInsulin)
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
        ' If the query fails, the message is shown and the DataSet comes back with no tables.
        Return dsInsulin
    End Function

    '### Durchschnittswerte: füllt lbl_Durchschnittswerte_Information(0..8) ###########################
    Public Shared Sub Durchschnittswerte()

        ' Date.Today is midnight, so each window below starts at the beginning of its first day,
        ' and a reading dated exactly 30 days ago still counts.
        Dim Heute As Date = Date.Today
        Try
            ' All of the user's readings are read once, and Mittelwert cuts the windows in memory.
            ' Appending an empty string turns a Nothing user name into an empty one.
            Dim dtBZ As DataTable = Form1.Mainform.Tabelle_lesen("Select Datum, Blutzucker from Diabetes_Werte_Tabelle where Blutzucker > 0 and BenutzerLoginName = ?", Class_Daten.UserName & "")
            ' This 90-day mean feeds the HbA1c estimate (mean + 46.7) / 28.7. A mean of 154 gives
            ' 200.7 / 28.7 ≈ 6.99, shown as 7.0 %. An empty window gives NaN and an empty label.
            Dim Mittel90 As Double = Mittelwert(dtBZ, "Blutzucker", Heute.AddDays(-90))
            ' Mittel(0..2) are the 7-day, 30-day and all-time means for labels 1 to 3.
            ' Date.MinValue equals a Date's Nothing, so the last one has no date filter.
            Dim Mittel() As Double = {Mittelwert(dtBZ, "Blutzucker", Heute.AddDays(-7)), _
                                      Mittelwert(dtBZ, "Blutzucker", Heute.AddDays(-30)), _
                                      Mittelwert(dtBZ, "Blutzucker", Date.MinValue)}

            ' Berechneter HbA1c (%) aus dem Mittelwert der letzten 90 Tage in mg/dl
            Class_Labels_erstellen.lbl_Durchschnittswerte_Information(0).Text = _
                If(Double.IsNaN(Mittel90), "", Format((Mittel90 + 46.7) / 28.7, "0.0") & " %")
            ' Each mean is passed through Maßeinheit_prüfen and gets strMaßeinheit, while the
            ' HbA1c above uses the unconverted mean.
            For i As Integer = 0 To 2
                Class_Labels_erstellen.lbl_Durchschnittswerte_Information(i + 1).Text = _
                    If(Double.IsNaN(Mittel(i)), "", Class_Daten.Maßeinheit_prüfen(Mittel(i)) & " " & Class_Daten.strMaßeinheit)
            Next

            ' Zielwert: Anteil der Messungen der letzten 30 Tage im mittleren Zielbereich (wie Zielwertanalyse)
            Dim Anzahl, Treffer As Integer
            ' Counts the readings of the last 30 days, and the hits strictly between
            ' intZielwert(1) / 1.15 and intZielwert(1) * 1.15, the bounds of range 3 in
            ' Zielwertanalyse_laden. With intZielwert(1) = 120 the bounds are 104 and 138, so 105
            ' to 137 hit.
            For Each Zeile As DataRow In dtBZ.Rows
                If CDate(Zeile("Datum")) >= Heute.AddDays(-30) Then
                    Anzahl += 1
                    If Zeile("Blutzucker") > CInt(Class_Daten.intZielwert(1) / 1.15) And Zeile("Blutzucker") < CInt(Class_Daten.intZielwert(1) * 1.15) Then Treffer += 1
                End If
            Next
            ' 18 hits out of 24 readings give 75 %. With no readings the label stays empty instead
            ' of dividing by zero.
            Class_Labels_erstellen.lbl_Durchschnittswerte_Information(4).Text = If(Anzahl = 0, "", Format(Treffer / Anzahl * 100, "0") & " %")

            ' This query selects no Datum column, so both means pass Nothing: the date test is
            ' skipped and Datum is never read.
            Dim dtBD As DataTable = Form1.Mainform.Tabelle_lesen("Select Blutdruck_1, Blutdruck_2 from Diabetes_Blutdruck_Tabelle where BenutzerLoginName = ?", Class_Daten.UserName & "")
            Dim Sys As Double = Mittelwert(dtBD, "Blutdruck_1", Nothing)
            ' Label 5 shows the means of all systolic and diastolic values as systolic/diastolic,
            ' each rounded to a whole number.
            Class_Labels_erstellen.lbl_Durchschnittswerte_Information(5).Text = _
                If(Double.IsNaN(Sys), "", Format(Sys, "0") & "/" & Format(Mittelwert(dtBD, "Blutdruck_2", Nothing), "0"))

            ' Mittelwerte der letzten 5 Laborwerte
            Dim Labor() As String = {"Triglyceride from Diabetes_Triglyceride_Tabelle", "Kreatinin from Diabetes_Kreatinin_Tabelle", "LDL/HDL as Faktor from Diabetes_HDL_LDL_Tabelle"}
            Dim Muster() As String = {"0", "0.00", "0.00"}
            Dim Einheit() As String = {" mg/dl", " mg/dl", ""}
            For i As Integer = 0 To 2
                Dim dtLabor As DataTable = Form1.Mainform.Tabelle_lesen("Select " & Labor(i) & " where BenutzerLoginName = ? order by Datum desc", Class_Daten.UserName & "")
                ' Rows are newest first, so removing from index 5 on keeps the five latest. With
                ' five or fewer rows, all of them are used.
                While dtLabor.Rows.Count > 5
                    dtLabor.Rows.RemoveAt(5)
                End While
                ' Column 0 is the lab value itself, and for the LDL/HDL ratio it carries the alias
                ' Faktor.
                Dim Wert As Double = Mittelwert(dtLabor, dtLabor.Columns(0).ColumnName, Nothing)
                Class_Labels_erstellen.lbl_Durchschnittswerte_Information(i + 6).Text = If(Double.IsNaN(Wert), "", Format(Wert, Muster(i)) & Einheit(i))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    ''' <summary>Mittelwert einer Spalte (ohne leere Werte), ab einem Datum, falls angegeben; NaN ohne Werte.</summary>
    Private Shared Function Mittelwert(ByVal dt As DataTable, ByVal Spalte As String, ByVal Ab As Date) As Double
        ' Null cells are skipped and don't count toward Anzahl.
        Dim Summe As Double
        Dim Anzahl As Integer
        For Each Zeile As DataRow In dt.Rows
            ' OrElse stops at Ab = Nothing, so tables without a Datum column work as long as no
            ' date is given.
            If Not IsDBNull(Zeile(Spalte)) AndAlso (Ab = Nothing OrElse CDate(Zeile("Datum")) >= Ab) Then
                Summe += CDbl(Zeile(Spalte))
                Anzahl += 1
            End If
        Next
        ' NaN marks that there was nothing to average, and the callers show an empty label for it.
        Return If(Anzahl = 0, Double.NaN, Summe / Anzahl)
    End Function

#Region "Charts"
    Public Shared Sub Cholesterin_Datenchart_laden()
        ' The last two arguments are the decimals of the y-axis labels and the headroom above and
        ' below the data range.
        Form1.Mainform.ds_temp_Gesamtcholesterin = Laborchart_laden(Form1.Mainform.Chart_Cholesterin, "Gesamtcholesterin", "Diabetes_Cholesterin_Tabelle", 0, 20)
    End Sub

    Public Shared Sub HBA1C_Datenchart_laden()
        ' HbA1c uses one decimal and a headroom of 1.
        Form1.Mainform.ds_temp_hba1c = Laborchart_laden(Form1.Mainform.Chart_HBA1C, "Hba1c", "Diabetes_Hba1c_Tabelle", 1, 1)
    End Sub

    Public Shared Sub Fructosamin_Datenchart_laden()
        Form1.Mainform.ds_temp_Fructosamin = Laborchart_laden(Form1.Mainform.Chart_Fructosamin, "Fructosamin", "Diabetes_Fructosamin_Tabelle", 0, 20)
    End Sub

    ''' <summary>Zwei Reihen: systolisch und diastolisch; Puls wird für den Ausdruck mitgelesen.</summary>
    Public Shared Sub Blutdruck_Datenchart_laden()
        ' Three fields give two series. Puls is only in the returned DataSet, which
        ' ds_temp_Blutdruck keeps.
        Form1.Mainform.ds_temp_Blutdruck = Laborchart_laden(Form1.Mainform.Chart_Blutdruck, "Blutdruck_1, Blutdruck_2, Puls", "Diabetes_Blutdruck_Tabelle", 0, 10)
    End Sub

    ''' <summary>
    ''' Wie Gewicht_Datenchart_laden: liest alle Werte des Benutzers und zeichnet die fünf neuesten.
    ''' Mehrere Felder (durch Komma getrennt, das letzte ohne Reihe) ergeben mehrere Reihen.
    ''' </summary>
    Private Shared Function Laborchart_laden(ByVal Diagramm As Lite.Chart, ByVal strFelder As String, ByVal strTabelle As String, _
                                             ByVal intDezimalen As Integer, ByVal intAbstand As Integer) As DataSet
        Dim dsChart As New DataSet
        Try
            ' Only the user name is a parameter, while field and table names are joined into the
            ' text. Rows come oldest first.
            cmd = New OleDbCommand("Select " & strFelder & ", Datum from " & strTabelle & " where BenutzerLoginName = ? Order By Datum", Form1.Mainform.conn)
            cmd.Parameters.AddWithValue("BenutzerLoginName", Class_Daten.UserName & "")
            da = New OleDbDataAdapter(cmd)
            da.Fill(dsChart)
            ' The chart is cleared before the row check, so a user without values sees an empty
            ' chart and gets the empty table back.
            Diagramm.ClearData(Lite.ClearDataFlag.AllData)
            Dim Felder() As String = strFelder.Split(","c)
            ' One field gives one series. With several fields the last one is read but not
            ' plotted, so "Blutdruck_1, Blutdruck_2, Puls" gives 2.
            Dim intReihen As Integer = If(Felder.Length > 1, Felder.Length - 1, 1)
            Dim Zeilen As DataRowCollection = dsChart.Tables(0).Rows
            If Zeilen.Count = 0 Then Return dsChart

            ' Only the last five rows are plotted. With 12 rows start is 7, and rows 7 to 11
            ' become points 0 to 4.
            Dim start As Integer = Math.Max(0, Zeilen.Count - 5)
            ' Only two colours exist, so intReihen can be at most 2.
            Dim Farben() As Color = {Color.Red, Color.Blue}
            With Diagramm
                .Chart3D = False
                .BorderColor = Color.Red
                .OpenData(Lite.COD.Values, intReihen, Zeilen.Count - start)
                .AxisY.LabelsFormat.Decimals = intDezimalen
                ' Max and Min run over every row, not just the plotted five, so the axis spans the
                ' whole history. Values from 150 to 260 with headroom 20 give 130 to 280, even if
                ' the shown points lie between 180 and 220.
                Dim Max As Double = Double.MinValue
                Dim Min As Double = Double.MaxValue
                For j As Integer = 0 To intReihen - 1
                    .Series(j).Color = Farben(j)
                    .Series(j).Gallery = Lite.Gallery.Lines
                    For i As Integer = 0 To Zeilen.Count - 1
                        Dim Wert As Double = CDbl(Zeilen(i).Item(Felder(j).Trim))
                        Max = Math.Max(Max, Wert)
                        Min = Math.Min(Min, Wert)
                        If i >= start Then .Value(j, i - start) = Wert
                    Next
                Next
                .LineWidth = 2
                .CloseData(Lite.COD.Values)
                .InsideColor = Color.White
                .BackColor = Color.WhiteSmoke
                .PointLabelColor = Color.Black
                .TopGap = 20
                .AxisY.Visible = True
                .Grid = Lite.ChartGrid.Y
                .PointLabels = True
                .Font = New Font(FontFamily.GenericSansSerif, 10, FontStyle.Regular, GraphicsUnit.Pixel)
                .AxisY.Max = Max + intAbstand
                .AxisY.Min = Min - intAbstand
                For i As Integer = start To Zeilen.Count - 1
                    ' Each point is labelled with its row's date as day.month.two-digit year.
                    .Legend(i - start) = Format(Zeilen(i).Item("Datum"), "dd.MM.yy")
                Next
                .AxisX.Title.Text = "Datum"
                .ToolBar = False
            End With
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
        ' The DataSet holds every row read, not only the five plotted.
        Return dsChart
    End Function
#End Region

End Class
