' Loads one user's data from the OleDb database into the main form. Tagesprofil_laden queries one
' day's blood-sugar readings and/or insulin doses for the date in DateTimePicker1 and draws them
' on Chart1. Einstellungen_laden reads the user's settings row into Class_Daten and shows the
' matching custom toolbar buttons. Both methods filter by Class_Daten.UserName through a
' positional ? parameter and reuse the shared cmd, da and ds fields, so each call replaces what
' the previous one left there. Tagesprofil_laden reads Class_Daten.strMaßeinheit, which
' Einstellungen_laden fills, for unit handling and axis formatting. Exceptions are caught and
' shown in a message box instead of being rethrown.
Option Strict Off
Option Explicit On
Imports System.Data
Imports System.Data.OleDb
Imports SoftwareFX.ChartFX.Lite
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Security.Cryptography

Partial Public Class Class_DB_Connection

#Region "Module für Datenbankabfrage"

#Region "Tagesprofil erstellen"
    ''' <summary>
    ''' Does nothing unless TabPageWert is 2. Tagesprofil_Anzeige selects mode 1 (readings only), 2
    ''' (three insulin doses) or 3 (readings and doses stacked), and that single value drives the
    ''' query, the number of series, chart style, axis scaling and titles.
    ''' </summary>
    Public Shared Sub Tagesprofil_laden()
        'Datenbankabfrage und Chart füllen

        If Class_Daten.TabPageWert = 2 Then

            Dim strsql As String
            Dim strDatum As String
            Dim i As Integer
            Dim ChartFont As Font

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Form1.Mainform.Chart1.ClearData(67108864)

            ' Builds a #month/day/year# date literal from the picker and splices it into the SQL
            ' text, while the user name goes in as a parameter.
            strDatum = "#" & Form1.Mainform.DateTimePicker1.Value.Month & "/" & Form1.Mainform.DateTimePicker1.Value.Day & "/" & Form1.Mainform.DateTimePicker1.Value.Year & "#"

            Try
                If Class_Daten.Tagesprofil_Anzeige = 1 Then
                    ' Readings below 20 are left out. Ordering by Uhrzeit makes result row i the
                    ' chart point i and sets the time order of the legend labels.
                    strsql = "Select Blutzucker as Wert_0, Uhrzeit from Diabetes_Werte_Tabelle where Blutzucker >= 20 and BenutzerLoginName = ? and Datum = " & strDatum & " Order By Uhrzeit"
                ElseIf Class_Daten.Tagesprofil_Anzeige = 2 Then
                    ' A row is kept if any one dose is positive, so the other dose columns of that
                    ' row may still be zero or DBNull, which the fill loop below handles.
                    strsql = "Select IE_1 as Wert_1, IE_2 as Wert_2, IE_3 as Wert_3, Uhrzeit from Diabetes_Werte_Tabelle where (IE_1 > 0 or IE_2 > 0 or IE_3 > 0) and BenutzerLoginName = ? and Datum = " & strDatum & " Order By Uhrzeit"
                ElseIf Class_Daten.Tagesprofil_Anzeige = 3 Then
                    ' Uses the same any-column-qualifies rule as mode 2, so a row with only a dose
                    ' can have a DBNull or low Blutzucker in Wert_0.
                    strsql = "Select Blutzucker as Wert_0, IE_1 as Wert_1, IE_2 as Wert_2, IE_3 as Wert_3, Uhrzeit from Diabetes_Werte_Tabelle where (Blutzucker >= 20 or IE_1 > 0 or IE_2 > 0 or IE_3 > 0) and BenutzerLoginName = ? and Datum = " & strDatum & " Order By Uhrzeit"
                End If

                Class_DB_Connection.cmd = New OleDbCommand(strsql, Form1.Mainform.conn)
                ' The single ? is bound by position, not by name. Appending "" turns a Nothing
                ' user name into an empty string.
                Class_DB_Connection.cmd.Parameters.AddWithValue("@BenutzerLoginName", Class_Daten.UserName & "")
                Class_DB_Connection.da = New OleDbDataAdapter(Class_DB_Connection.cmd)
                Class_DB_Connection.ds = New DataSet()
                Class_DB_Connection.da.Fill(Class_DB_Connection.ds)
                ChartFont = New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold, GraphicsUnit.Pixel)

                ' An empty result hides the average label and disables the print and table buttons
                ' in every mode.
                If Class_DB_Connection.ds.Tables(0).Rows.Count > 0 Then
                    Form1.Mainform.Panel13.Enabled = True

                    ' Mode 2's query has no Wert_0 column, so the average and the buttons that
                    ' depend on it are offered only in modes 1 and 3.
                    If Class_Daten.Tagesprofil_Anzeige = 1 Or Class_Daten.Tagesprofil_Anzeige = 3 Then
                        Form1.Mainform.Label23.Visible = True
                        Form1.Mainform.Btn_TagesChart_ausdrucken.Visible = True
                        Form1.Mainform.btn_Tabellenformat.Enabled = True
                        Dim dt As DataTable = ds.Tables(0)

                        ' AVG is taken over the raw Wert_0 values and then passed through
                        ' Maßeinheit_prüfen, the same routine the plotted readings go through, so
                        ' the label matches the chart.
                        Form1.Mainform.Label23.Text = "Durchschnittswert : " & Class_Daten.Maßeinheit_prüfen(dt.Compute("AVG(Wert_0)", "")) & " " & Class_Daten.strMaßeinheit

                    Else
                        Form1.Mainform.Label23.Visible = False
                        Form1.Mainform.Btn_TagesChart_ausdrucken.Visible = False
                        Form1.Mainform.btn_Tabellenformat.Enabled = False
                    End If
                Else
                    Form1.Mainform.Label23.Visible = False
                    Form1.Mainform.Btn_TagesChart_ausdrucken.Visible = False
                    Form1.Mainform.btn_Tabellenformat.Enabled = False
                End If

                ' All four series colours are reset on every call, whatever the mode.
                With Form1.Mainform.Chart1
                    .Series(0).Color = System.Drawing.Color.Red
                    .Series(1).Color = System.Drawing.Color.Yellow
                    .Series(2).Color = System.Drawing.Color.GreenYellow
                    .Series(3).Color = System.Drawing.Color.Blue

                    If Class_Daten.Tagesprofil_Anzeige = 1 Then
                        .Series(0).Gallery = Gallery.Lines
                        .Chart3D = False
                        .PointLabels = True
                        .Stacked = SoftwareFX.ChartFX.Lite.Stacked.No
                        .AxisY.Visible = True
                    ElseIf Class_Daten.Tagesprofil_Anzeige = 2 Then
                        .Series(0).Gallery = Gallery.Bar
                        .SerLeg(0) = "Insulin-1"
                        .Series(1).Gallery = Gallery.Bar
                        .SerLeg(1) = "Insulin-2"
                        .Series(2).Gallery = Gallery.Bar
                        .SerLeg(2) = "Insulin-3"
                        .SerLegBox = True
                        .Chart3D = True
                        .PointLabels = True
                        .Stacked = SoftwareFX.ChartFX.Lite.Stacked.No
                        .AxisY.Visible = True
                    ElseIf Class_Daten.Tagesprofil_Anzeige = 3 Then
                        .Series(0).Gallery = Gallery.Bar
                        .SerLeg(0) = "Blutzucker"
                        .Series(1).Gallery = Gallery.Bar
                        .SerLeg(1) = "Insulin-1"
                        .Series(2).Gallery = Gallery.Bar
                        .SerLeg(2) = "Insulin-2"
                        .Series(3).Gallery = Gallery.Bar
                        .SerLeg(3) = "Insulin-3"
                        .SerLegBox = True
                        .Chart3D = True
                        .PointLabels = True
                        ' Only mode 3 stacks, so each bar's height is the reading plus the three
                        ' doses. The Y limit further down is computed the same way to fit.
                        .Stacked = SoftwareFX.ChartFX.Lite.Stacked.Normal
                        .AxisY.Visible = True
                    End If

                    .Border = False
                    ' Opens 1 series in mode 1, 3 series in mode 2 (2+1) and 4 series in mode 3
                    ' (3+1), each with one point per result row. The Value writes below must
                    ' happen between OpenData and CloseData.
                    .OpenData(COD.Values, If(Class_Daten.Tagesprofil_Anzeige = 1, 1, Class_Daten.Tagesprofil_Anzeige + 1), Class_DB_Connection.ds.Tables(0).Rows.Count)
                    ' Any unit other than mg/dl gets one decimal place on the Y labels. mg/dl
                    ' labels are whole numbers.
                    If Class_Daten.strMaßeinheit = "mg/dl" Then
                        .AxisY.LabelsFormat.CustomFormat = "#,##0;"
                    Else
                        .AxisY.LabelsFormat.CustomFormat = "#,###.0;"
                    End If

                    If Class_Daten.Tagesprofil_Anzeige = 1 Then
                        For i = 0 To Class_DB_Connection.ds.Tables(0).Rows.Count - 1
                            ' Mode 1's query already drops readings below 20, and the loop assumes
                            ' Wert_0 is not DBNull here.
                            .Value(0, i) = Class_Daten.Maßeinheit_prüfen(Class_DB_Connection.ds.Tables(0).Rows(i).Item("Wert_0"))
                        Next i
                    ElseIf Class_Daten.Tagesprofil_Anzeige = 2 Then
                        For i = 0 To Class_DB_Connection.ds.Tables(0).Rows.Count - 1
                            'Die IF-Abfragen sind notwendig, da die SQL-Abfrage die Null-Werte nicht ausschließt
                            If Not IsDBNull(Class_DB_Connection.ds.Tables(0).Rows(i).Item("Wert_1")) Then
                                .Value(0, i) = Class_DB_Connection.ds.Tables(0).Rows(i).Item("Wert_1")
                            End If
                            If Not IsDBNull(Class_DB_Connection.ds.Tables(0).Rows(i).Item("Wert_2")) Then
                                .Value(1, i) = Class_DB_Connection.ds.Tables(0).Rows(i).Item("Wert_2")
                            End If
                            If Not IsDBNull(Class_DB_Connection.ds.Tables(0).Rows(i).Item("Wert_3")) Then
                                .Value(2, i) = Class_DB_Connection.ds.Tables(0).Rows(i).Item("Wert_3")
                            End If
                        Next i
                    ElseIf Class_Daten.Tagesprofil_Anzeige = 3 Then
                        For i = 0 To Class_DB_Connection.ds.Tables(0).Rows.Count - 1
                            'Die IF-Abfragen sind notwendig, da die SQL-Abfrage die Null-Werte nicht ausschließt
                            If Not IsDBNull(Class_DB_Connection.ds.Tables(0).Rows(i).Item("Wert_0")) Then
                                ' Only the reading (series 0) goes through Maßeinheit_prüfen. The
                                ' insulin doses in series 1–3 are written as stored.
                                .Value(0, i) = Class_Daten.Maßeinheit_prüfen(Class_DB_Connection.ds.Tables(0).Rows(i).Item("Wert_0"))
                            End If
                            If Not IsDBNull(Class_DB_Connection.ds.Tables(0).Rows(i).Item("Wert_1")) Then
                                .Value(1, i) = Class_DB_Connection.ds.Tables(0).Rows(i).Item("Wert_1")
                            End If
                            If Not IsDBNull(Class_DB_Connection.ds.Tables(0).Rows(i).Item("Wert_2")) Then
                                .Value(2, i) = Class_DB_Connection.ds.Tables(0).Rows(i).Item("Wert_2")
                            End If
                            If Not IsDBNull(Class_DB_Connection.ds.Tables(0).Rows(i).Item("Wert_3")) Then
                                .Value(3, i) = Class_DB_Connection.ds.Tables(0).Rows(i).Item("Wert_3")
                            End If
                        Next i
                    End If

                    .LineWidth = 2
                    .CloseData(COD.Values)
                    .InsideColor = Color.White
                    .BackColor = System.Drawing.Color.WhiteSmoke
                    .PointLabelColor = Color.Black
                    .Grid = ChartGrid.Horz
                    .Font = ChartFont
                    .TopGap = 20
                    ' Uses the same table as ds.Tables(0) and is used only to compute the Y-axis
                    ' range.
                    Dim dt1 As DataTable = ds.Tables(0)

                    'Fensteranpassung und Beschriftung der Hochachse
                    If dt1.Rows.Count > 0 Then
                        ' Modes 2 and 3 may leave any column of a row empty; it counts as 0.
                        Dim Zahl = Function(Wert As Object) If(IsDBNull(Wert), 0, CDbl(Wert))
                        If Class_Daten.Tagesprofil_Anzeige = 3 Then
                            Dim intMaxStapel As Integer
                            ' In mode 3 the insulin bars are stacked on top of the reading, so the
                            ' highest stack of a row sets the limit.
                            For Each Zeile As DataRow In dt1.Rows
                                ' Example: a reading of 120 (after Maßeinheit_prüfen) with doses
                                ' 4, DBNull and 6 gives 120+4+0+6 = 130. If that is the highest
                                ' row, AxisY.Max becomes 150. The running maximum starts at 0.
                                intMaxStapel = Math.Max(intMaxStapel, Class_Daten.Maßeinheit_prüfen(Zahl(Zeile("Wert_0"))) + Zahl(Zeile("Wert_1")) + Zahl(Zeile("Wert_2")) + Zahl(Zeile("Wert_3")))
                            Next
                            .AxisY.Max = intMaxStapel + 20
                        ElseIf Class_Daten.Tagesprofil_Anzeige = 2 Then
                            Dim intMaxDosis As Integer
                            ' In mode 2 the highest of the three doses sets the limit, and no unit
                            ' conversion applies because these are insulin units.
                            For Each Zeile As DataRow In dt1.Rows
                                ' Example: doses of 4, 8 and 6 give 8. If no other row is higher,
                                ' AxisY.Max becomes 28. AxisY.Min is not set in this mode.
                                intMaxDosis = Math.Max(intMaxDosis, Math.Max(Zahl(Zeile("Wert_1")), Math.Max(Zahl(Zeile("Wert_2")), Zahl(Zeile("Wert_3")))))
                            Next
                            .AxisY.Max = intMaxDosis + 20
                        ElseIf Class_Daten.Tagesprofil_Anzeige = 1 Then
                            Dim intMaxWert As Integer
                            ' MAX over raw Wert_0 is passed through Maßeinheit_prüfen and stored
                            ' in an Integer, so a fractional result is rounded before the margin
                            ' is added.
                            intMaxWert = Class_Daten.Maßeinheit_prüfen(dt1.Compute("MAX(Wert_0)", ""))
                            If Class_Daten.strMaßeinheit = "mg/dl" Then
                                ' Example: a highest reading of 180 mg/dl gives an axis from 20 to
                                ' 200. Other units use a margin and minimum of 2 instead of 20.
                                .AxisY.Max = intMaxWert + 20
                                .AxisY.Min = 20
                            Else
                                .AxisY.Max = intMaxWert + 2
                                .AxisY.Min = 2
                            End If
                        End If
                    Else
                        ' With no rows, the axis is collapsed to 0..0.
                        .AxisY.Max = 0
                        .AxisY.Min = 0
                    End If

                    For i = 0 To Class_DB_Connection.ds.Tables(0).Rows.Count - 1
                        ' Each point's X label is the Uhrzeit of its row, in the query's time
                        ' order.
                        .Legend(i) = Class_DB_Connection.ds.Tables(0).Rows(i).Item("Uhrzeit")
                    Next

                    If Class_Daten.Tagesprofil_Anzeige = 1 Then
                        .AxisY.Title.Text = "Blutzuckerwerte"
                        .AxisX.Title.Text = "Zeitraum der Messung für " & Format(Form1.Mainform.DateTimePicker1.Value, "dddd, d MMM yyyy")
                    ElseIf Class_Daten.Tagesprofil_Anzeige = 2 Then
                        .AxisY.Title.Text = "Insulin-Einheiten"
                        .AxisX.Title.Text = "Uhrzeit der Injektion für " & Format(Form1.Mainform.DateTimePicker1.Value, "dddd, d MMM yyyy")
                    ElseIf Class_Daten.Tagesprofil_Anzeige = 3 Then
                        .AxisY.Title.Text = "Blutzuckerwert / Insulin-Einheiten"
                        .AxisX.Title.Text = "Uhrzeit der Messung / Injektion für " & Format(Form1.Mainform.DateTimePicker1.Value, "dddd, d MMM yyyy")
                    End If

                    .ToolBar = True

                End With

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                'Wenn Datensätze in der Tabelle nicht vorhanden sind, so wird der Anwender aufgefordert, die letzten eingetragenen Werte zu laden  '
                If Class_DB_Connection.ds.Tables(0).Rows.Count = 0 And Class_Daten.Tagesprofil_Anzeige = 1 And Tab_Abfrage = True Then
                    ' The flag is cleared before the dialog, and the Else branch clears it as
                    ' well, so the "load last values" prompt appears at most once until other code
                    ' sets Tab_Abfrage back to True. The prompt is shown only for an empty mode-1
                    ' result.
                    Tab_Abfrage = False
                    ' Button2 makes "No" the default answer.
                    If MessageBox.Show("Möchten Sie die letzten eingetragenen Blutzuckerwerte laden?", "Keine Blutzuckerwerte für das gewählte Datum gefunden", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        Form1.Mainform.Refresh()
                        System.Threading.Thread.Sleep(1)
                        ' The date picker stays disabled while btn_letzter's click handler runs
                        ' synchronously through PerformClick, and is re-enabled afterwards. The
                        ' form is refreshed before and after the click.
                        Form1.Mainform.DateTimePicker1.Enabled = False
                        Form1.Mainform.btn_letzter.PerformClick()
                        Form1.Mainform.Refresh()
                        System.Threading.Thread.Sleep(1)
                        Form1.Mainform.DateTimePicker1.Enabled = True
                    End If
                Else
                    Tab_Abfrage = False
                End If


            Catch ex As Exception
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                MessageBox.Show(ex.ToString)
                ' On any error, the shared connection is closed if it is open, so the next query
                ' runs against a closed connection unless other code reopens it.
                If Form1.Mainform.conn.State = ConnectionState.Open Then
                    Form1.Mainform.conn.Close()
                End If
            End Try


        End If
    End Sub
#End Region

#Region "Einstellungen laden"
    ''' <summary>
    ''' Reads the settings row for the current user into Class_Daten fields and shows up to five
    ''' custom buttons on TP_Menü_6 according to the stored button names.
    ''' </summary>
    Public Shared Sub Einstellungen_laden()

        Dim i As Integer
        Dim strsql As String
        For i = 1 To 5
            Class_Daten.strButtonEigen(i - 1) = "" 'Neu erstellt, damit bei immer gleicher aktualisierung der Tagesdaten nicht bei jedem neuladen die toolbuttons neu erstellt werden
            ' Maps slot i to the controls in reverse: i=1 uses Controls(4) and i=5 uses
            ' Controls(0). The same mapping is repeated in each loop below.
            Form1.Mainform.TP_Menü_6.Controls(4 - (i - 1)).Visible = False
        Next i

        Try


            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            'Button-Leiste aufbauen
            strsql = "Select *  from Diabetes_Einstellungen_Tabelle where BenutzerLoginName = ?"
            cmd = New OleDbCommand(strsql, Form1.Mainform.conn)
            cmd.Parameters.AddWithValue("@BenutzerLoginName", Class_Daten.UserName & "")
            da = New OleDbDataAdapter(cmd)
            ds = New DataSet()
            da.Fill(ds)
            If ds.Tables(0).Rows.Count > 0 Then

                ' Only the first matching row is read, and any further rows for the same user are
                ' ignored. These assignments run with Option Strict Off, so each stored value is
                ' converted to the target field's type, and a DBNull in any of these columns
                ' raises an error that ends in the Catch.
                Class_Daten.intStartButtonLeiste = ds.Tables(0).Rows(0).item("Startleiste")
                Class_Daten.intGhostModus = ds.Tables(0).Rows(0).item("GhostModus")
                Class_Daten.strMaßeinheit = ds.Tables(0).Rows(0).item("Maßeinheit")
                Class_Daten.strTerminüberwachung = ds.Tables(0).Rows(0).item("Terminüberwachung")
                Class_Daten.EMailAdresseVorgabe(0) = ds.Tables(0).Rows(0).item("EMAIL_Vorgabe_von")
                Class_Daten.EMailAdresseVorgabe(1) = ds.Tables(0).Rows(0).item("EMAIL_Vorgabe_an")
                Class_Daten.EMailAdresseVorgabe(2) = ds.Tables(0).Rows(0).item("EMAIL_Vorgabe_Betreff")
                Class_Daten.SMTP_HostName = ds.Tables(0).Rows(0).item("SMTP_Host")
                Class_Daten.SMTP_UserName = ds.Tables(0).Rows(0).item("SMTP_Username")
                Class_Daten.IntEinblendfunktion = ds.Tables(0).Rows(0).item("Tempfeld3")
                Class_Daten.strSicherungsPfad = ds.Tables(0).Rows(0).item("Tempfeld2")
                Class_Daten.intBildschirmlupe = ds.Tables(0).Rows(0).item("Tempfeld4")
                ' Only a stored value of 1 enables Outlook mail. Any other number leaves
                ' EMailOutlook False.
                If ds.Tables(0).Rows(0).item("Outlook") = 1 Then
                    Class_Daten.EMailOutlook = True
                Else
                    Class_Daten.EMailOutlook = False
                End If
                For i = 1 To 5
                    ' Button names are read by column position i+2, meaning ordinal columns 3 to 7
                    ' of the Select *. Changing the table's column order therefore changes which
                    ' columns become buttons. The name "Leer" marks an unused slot and keeps its
                    ' control hidden.
                    Class_Daten.strButtonEigen(i - 1) = ds.Tables(0).Rows(0).item(i + 2)
                    If Class_Daten.strButtonEigen(i - 1) <> "Leer" Then
                        Button_Auswahl_Ico_zuweisen(Class_Daten.strButtonEigen(i - 1), i - 1)
                        Form1.Mainform.TP_Menü_6.Controls(4 - (i - 1)).Visible = True
                    Else
                        Form1.Mainform.TP_Menü_6.Controls(4 - (i - 1)).Visible = False
                    End If

                Next i

            Else
                ' Without a settings row, only the start bar and the buttons are reset.
                ' Maßeinheit, e-mail, SMTP and the other Class_Daten settings keep whatever an
                ' earlier load put there.
                Class_Daten.intStartButtonLeiste = 0

                For i = 1 To 5
                    Class_Daten.strButtonEigen(i - 1) = ""
                    Form1.Mainform.TP_Menü_6.Controls(4 - (i - 1)).Visible = False
                Next
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception

            ' The error is shown and swallowed, so Class_Daten may be left partly updated from the
            ' row read before the failure.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub


#End Region

#End Region

End Class
