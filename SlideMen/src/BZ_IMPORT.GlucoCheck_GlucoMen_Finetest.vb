' Imports blood glucose readings from meters on serial ports into the form's shared result arrays
' EndDatum, EndBZWert, EndUhrzeit and EndTemperatur, with one parser for each device text format.
' A timer probes COM1 to COM9 and offers the ports that opened. Button handlers then check that a
' port is picked, set the device name, baud rate and progress range, open the port and send a
' device-specific start byte or string. After a wait and DoEvents, or after enough Timer6 polling
' ticks, a parser reads strTempWerte. It splits the text into fields, counts the records it will
' drop to size the arrays, copies the kept readings, sets Datenbank_Durchlauf from the record
' counts and calls Datenbankverbindung_aufbauen.
Imports System
Imports System.IO
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Threading
Imports ZalbeRen.Smtp
Imports System.Management

Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Microsoft.Win32.Registry
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

Partial Public Class BZ_IMPORT
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Parses a space-separated dump. After the marker "AZ" and one separator comes the record
    ''' count, then seven fields per record in the order month, day, year, hour, minute, value,
    ''' type. Only type 0 records are kept; type 3 records are counted only to shrink the result
    ''' arrays.
    ''' </summary>
    Public Sub Datenformatieren_GlucoCheckPlus()

        Dim intÜbernommen As Integer
        Dim intZählerLöschen As Integer

        ' Fewer than five characters counts as no transfer. It gets the same message, label and
        ' button reset as the Catch block, but the form stays open.
        If strTempWerte.Length < 5 Then
            MessageBox.Show("Es konnten keine Daten empfangen werden, wiederholen Sie bitte den Vorgang und überprüfen Sie gegebenenfalls, ob das Messgerät richtig an Ihren Computer angeschlossen ist bzw. der PC Modus noch aktiv ist in Ihrem Messgerät.", "Fehler beim Datenimport", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Label1.Text = "Es ist ein Fehler aufgetreten beim Datenimport!"
            ProgressBar1.Value = 0
            Button14.Enabled = True

        Else
            Try
                Timer5.Enabled = False
                Label1.Text = "Daten aus dem Messgerät " & strNameBlutzuckergerät & " werden jetzt formatiert..."
                Thread.Sleep(1)
                Cursor.Current = Cursors.WaitCursor
                ' Adding 3 to the index of "AZ" also drops the one character after the marker. For
                ' example, "..AZ 2 1 15 09 8 5 120 0 ..." becomes "2 1 15 09 8 5 120 0 ...".
                strTempWerte = strTempWerte.Remove(0, strTempWerte.IndexOf("AZ") + 3)
                ' The record count is the text up to the first space, 2 in the example; text that
                ' is not numeric makes CInt throw into the Catch block.
                Dim intAnzahlWerte As Integer = CInt(strTempWerte.Remove(strTempWerte.IndexOf(" "), strTempWerte.Length - strTempWerte.IndexOf(" ")))
                strTempWerte = strTempWerte.Remove(0, strTempWerte.IndexOf(" ") + 1)
                ' Everything after the last " 0 " is cut off while that space-zero-space is kept,
                ' so the text ends just after the last field that reads exactly 0.
                strTempWerte = strTempWerte.Remove(strTempWerte.LastIndexOf(" 0 ") + 3, strTempWerte.Length - (strTempWerte.LastIndexOf(" 0 ") + 3))

                Dim strImportArray() As String = strTempWerte.Split(CChar(" "))


                Dim strMonat((intAnzahlWerte - 1)) As String
                Dim strTag((intAnzahlWerte - 1)) As String
                Dim strJahr((intAnzahlWerte - 1)) As String
                Dim strStunde((intAnzahlWerte - 1)) As String
                Dim strMinute((intAnzahlWerte - 1)) As String
                Dim strWert((intAnzahlWerte - 1)) As String
                Dim strTyp((intAnzahlWerte - 1)) As String

                ' intSpring walks the split array in steps of seven. With a count of 2, records
                ' start at elements 0 and 7, so at least 14 fields must be present or the index
                ' error goes to the Catch block.
                Dim intSpring As Integer = 0
                For i As Integer = 1 To intAnzahlWerte
                    strMonat(i - 1) = strImportArray(intSpring)
                    strTag(i - 1) = strImportArray(intSpring + 1)
                    strJahr(i - 1) = strImportArray(intSpring + 2)
                    strStunde(i - 1) = strImportArray(intSpring + 3)
                    strMinute(i - 1) = strImportArray(intSpring + 4)
                    strWert(i - 1) = strImportArray(intSpring + 5)
                    strTyp(i - 1) = strImportArray(intSpring + 6)
                    intSpring += 7
                Next

                ' CDbl throws on a type field that is not numeric, which also ends in the Catch
                ' block.
                For z As Integer = 1 To intAnzahlWerte
                    If CDbl(strTyp(z - 1)) = 3 Then
                        intZählerLöschen += 1
                    End If
                Next
                ' The upper bound is the count minus the type 3 records minus one. This gives one
                ' slot per kept record only when every type is 0 or 3; for example, 5 records with
                ' one of type 3 give bound 3, which is four slots.
                ReDim EndDatum(intAnzahlWerte - (intZählerLöschen + 1))
                ReDim EndBZWert(intAnzahlWerte - (intZählerLöschen + 1))
                ReDim EndUhrzeit(intAnzahlWerte - (intZählerLöschen + 1))
                ReDim EndTemperatur(intAnzahlWerte - (intZählerLöschen + 1))

                For y As Integer = 1 To intAnzahlWerte
                    If CDbl(strTyp(y - 1)) = 0 Then

                        ' The date text is built as day.month.year, for example 15.1.09. CDate
                        ' parses it under the current culture, and it is stored back as a short
                        ' date string.
                        Dim strBZdate As String = strTag(y - 1) & "." & strMonat(y - 1) & "." & strJahr(y - 1)
                        EndDatum(intÜbernommen) = CDate(strBZdate).ToShortDateString
                        EndBZWert(intÜbernommen) = strWert(y - 1)

                        Dim strStunden As String
                        Dim strMinuten As String

                        ' Single-digit hours and minutes are padded with a zero, so 8 and 5 give
                        ' "08:05".
                        If strStunde(y - 1).Length = 1 Then
                            strStunden = "0" & strStunde(y - 1)
                        Else
                            strStunden = strStunde(y - 1)
                        End If
                        If strMinute(y - 1).Length = 1 Then
                            strMinuten = "0" & strMinute(y - 1)
                        Else
                            strMinuten = strMinute(y - 1)
                        End If

                        EndUhrzeit(intÜbernommen) = strStunden & ":" & strMinuten
                        ' This format carries no temperature, so an empty string fills that slot
                        ' to keep the four arrays aligned.
                        EndTemperatur(intÜbernommen) = ""

                        intÜbernommen += 1
                    End If
                Next


                Cursor.Current = Cursors.Default

                If strNameBlutzuckergerät = "GlucoCheckPlus" Then
                    Durchlauf = 0
                    prozentwert = 300

                Else
                    Durchlauf = 0
                    prozentwert = 300
                End If

                ' This is the same upper bound used for the ReDim above.
                Datenbank_Durchlauf = intAnzahlWerte - (intZählerLöschen + 1)
                Datenbankverbindung_aufbauen(False)

            Catch ex As Exception
                ' Any parse failure lands here: the timer is stopped, the full exception is shown,
                ' and then the same user warning as in the short-data branch appears.
                Cursor.Current = Cursors.Default
                Timer5.Enabled = False
                MessageBox.Show(ex.ToString)
                MessageBox.Show("Es konnten keine Daten empfangen werden, wiederholen Sie bitte den Vorgang und überprüfen Sie gegebenenfalls, ob das Messgerät richtig an Ihren Computer angeschlossen ist bzw. der PC Modus noch aktiv ist in Ihrem Messgerät.", "Fehler beim Datenimport", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Label1.Text = "Es ist ein Fehler aufgetreten beim Datenimport!"
                ProgressBar1.Value = 0
                Button14.Enabled = True
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Button14 is disabled while an import runs and re-enabled by the parsers' error paths, so
    ''' this close is only reachable once the user can act again.
    ''' </summary>
    Private Sub Button14_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Polls the device once per tick. Durchlauf counts the ticks and also drives the progress bar.
    ''' A check on the second tick aborts when nothing arrived, and the seventh tick hands the
    ''' collected text to parsing.
    ''' </summary>
    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick

        Cursor.Current = Cursors.WaitCursor

        ' Once two request ticks have passed and strTempWerte is still empty, polling stops, the
        ' port closes and the form closes.
        If Durchlauf = 2 And strTempWerte.Length = 0 Then

            tmrReadCommPort.Enabled = False
            Timer6.Enabled = False
            m_CommPort.Close()
            Label1.Text = "Datenimport wurde abgebrochen...Datenimport war nicht erfolgreich!"
            Refresh()
            MessageBox.Show("Es konnten keine Daten empfangen werden, wiederholen Sie bitte den Vorgang und überprüfen Sie gegebenenfalls, ob das Messgerät richtig an Ihren Computer angeschlossen ist.", "Fehler beim Datenimport", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        Else
            ' On the seventh tick polling stops, strTempWerte_Final is written to
            ' BayerLogFile.txt, replacing any earlier file, and parsing follows the tick.
            If Durchlauf = 7 Then

                Timer6.Enabled = False

                Call com_trennen()

                ' The accumulated raw text is shown to the user before it is saved.
                MessageBox.Show(strTempWerte_Spezial)

                ' Encoding.Default writes the text in the system ANSI code page; closing the
                ' StreamWriter also closes the FileStream under it.
                Dim f As FileStream = New FileStream(Class_Daten.strOSInstallationsPfad & "\BayerLogFile.txt", FileMode.Create, FileAccess.Write)
                Dim s As StreamWriter = New StreamWriter(f, System.Text.Encoding.Default)
                s.Write(strTempWerte_Final)
                s.Close()
                s = Nothing
                f = Nothing


                ' Datenformatieren runs on the UI thread, which owns the controls it updates, once
                ' this tick has returned.
                BeginInvoke(New MethodInvoker(AddressOf Datenformatieren))

            Else
                Durchlauf = Durchlauf + 1
                ProgressBar1.Value = Durchlauf
                ' The percentage is Durchlauf out of 500. For example, tick 3 gives CInt(0.6) = 1
                ' percent, while the progress bar measures the same value against its own Maximum.
                Label1.Text = "Der Datenimport läuft und ist zu " & CInt(Durchlauf / 500 * 100).ToString & " Prozent erledigt"
                Label1.Refresh()
                ProgressBar1.Refresh()

                Try
                    ' Text received so far is appended before the next request is sent.
                    strTempWerte_Spezial = strTempWerte_Spezial & strTempWerte
                    ' The request is encoded as ASCII; character 127 lies inside ASCII, so each
                    ' character becomes one byte.
                    m_CommPort.Write(System.Text.Encoding.ASCII.GetBytes("|R|N|000" & Chr(127)))
                Catch ex As Exception
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("Unable to write to comm port")
                    Button14.Enabled = True
                End Try

            End If

        End If
    End Sub

    ''' <summary>
    ''' Starts an import at 9600 baud. Once the port opens, a single byte of value 128 is written,
    ''' the UI thread waits one second, and then the parser runs synchronously on whatever
    ''' strTempWerte holds.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' All eight port radio buttons unchecked means no port is selected; Datenimport_Finetest
        ' repeats the same check.
        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False And RadioButton4.Checked = False And RadioButton5.Checked = False And RadioButton6.Checked = False And RadioButton7.Checked = False And RadioButton8.Checked = False Then
            MessageBox.Show("Kein gültigen Anschluss ausgewählt, bitte wählen Sie zuerst einen sereiellen Port aus.", "Kein serieller Anschluss ausgewählt", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Cleared so that the parser's length check sees only data from this transfer.
            strTempWerte = ""

            ' Controls are locked so that a second import cannot start during this one; the error
            ' paths re-enable only Button14.
            TabControl1.Enabled = False
            Button4.Enabled = False
            Button7.Enabled = False
            Panel1.Enabled = False
            Panel2.Enabled = False
            Button14.Enabled = False

            strNameBlutzuckergerät = "GlucoMen Lx"
            Baud = 9600
            ProgressBar1.Maximum = 400
            ProgressBar1.Value = 0

            Call COM_verbinden()
            m_CommPort.Write(System.Text.Encoding.Default.GetBytes(Chr(128)))

            ' Thread.Sleep blocks the UI thread; DoEvents then lets queued window messages run
            ' before the parser reads strTempWerte.
            Thread.Sleep(1000)
            System.Windows.Forms.Application.DoEvents()

            Call Datenformatieren_GlucoMenLX()
        End If

    End Sub


    ''' <summary>
    ''' Parses comma-separated lines. Square brackets are removed, and the text is trimmed to run
    ''' from the three-character type tag before the first comma to four characters past the last
    ''' comma. Each line then yields type, value, date and time. Only lines typed Glu with a numeric
    ''' value are kept.
    ''' </summary>
    Public Sub Datenformatieren_GlucoMenLX()

        Dim intÜbernommen As Integer
        Dim intZählerLöschen As Integer

        If strTempWerte.Length < 5 Then
            Label1.Text = "Es ist ein Fehler aufgetreten beim Datenimport!"
            Thread.Sleep(1)
            MessageBox.Show("Es konnten keine Daten empfangen werden, wiederholen Sie bitte den Vorgang und überprüfen Sie gegebenenfalls, ob das Messgerät richtig an Ihren Computer angeschlossen ist.", "Fehler beim Datenimport", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ProgressBar1.Value = 0
            Button14.Enabled = True
            ' Unlike the space-separated parser, the short-data branch here also closes the form.
            Me.Close()
        Else

            Try
                Dim strDatumImport As String
                Dim strMonat As String

                Label1.Text = "Daten aus dem Messgerät " & strNameBlutzuckergerät & " werden jetzt formatiert..."
                Thread.Sleep(1000)
                Cursor.Current = Cursors.WaitCursor
                strTempWerte = strTempWerte.Replace("[", "")
                ' Removes the six characters that end at the last closing bracket: the bracket and
                ' the five before it.
                strTempWerte = strTempWerte.Remove(strTempWerte.LastIndexOf("]"c) - 5, 6)
                ' Keeps the three characters before the first comma, so the text starts with the
                ' first record's type tag, for example "Glu,".
                strTempWerte = strTempWerte.Remove(0, strTempWerte.IndexOf(","c) - 3)
                ' Cuts everything after the fourth character past the last comma, which is where
                ' the last record's four-digit time ends.
                strTempWerte = strTempWerte.Remove(strTempWerte.LastIndexOf(","c) + 5, strTempWerte.Length - strTempWerte.LastIndexOf(","c) - 5)

                ' Lines are split on LF only, so a CR stays at the end of each line except the
                ' last.
                Dim strZeilenArray() As String = strTempWerte.Split(CChar(vbLf))
                Dim intAnzahlZeilen As Integer = strZeilenArray.Length

                ' The unit is detected once for the whole transfer, and "mmol/L" only counts when
                ' it appears after the first character.
                If strTempWerte.IndexOf("mmol/L") > 0 Then
                    Masseinheit_mmol = True
                Else
                    Masseinheit_mmol = False
                End If

                ' Each array gets intAnzahlZeilen + 1 elements because VB array bounds are upper
                ' indices; only the first intAnzahlZeilen are filled.
                Dim strMin(intAnzahlZeilen) As String
                Dim strStun(intAnzahlZeilen) As String
                Dim strM(intAnzahlZeilen) As String
                Dim strJahr(intAnzahlZeilen) As String
                Dim strTag(intAnzahlZeilen) As String
                Dim strWert(intAnzahlZeilen) As String
                Dim strTyp(intAnzahlZeilen) As String

                For z As Integer = 1 To intAnzahlZeilen
                    ' Field 4 is read as YYMMDD and field 5 as HHMM. For example, "090115" gives
                    ' year 09, month 01 and day 15, and "0805" gives 08 and 05. A line with fewer
                    ' than six fields throws into the Catch block.
                    Dim strImportArray() As String = strZeilenArray(z - 1).Split(CChar(","))
                    strMonat = strImportArray(4).Remove(0, 2)
                    strMonat = strMonat.Remove(2, 2)
                    strM(z - 1) = strMonat
                    strTag(z - 1) = strImportArray(4).Remove(0, 4)
                    strJahr(z - 1) = strImportArray(4).Remove(2, 4)
                    strStun(z - 1) = strImportArray(5).Remove(2, 2)
                    strMin(z - 1) = strImportArray(5).Remove(0, 2)
                    strWert(z - 1) = strImportArray(1)
                    strTyp(z - 1) = strImportArray(0)
                Next

                For b As Integer = 1 To intAnzahlZeilen
                    ' Lines typed Ctl with a numeric value are counted only to shrink the result
                    ' arrays.
                    If strTyp(b - 1) = "Ctl" And (IsNumeric(strWert(b - 1))) Then
                        intZählerLöschen = intZählerLöschen + 1
                    End If
                Next

                ' Same sizing rule as the space-separated parser: there is one slot per kept Glu
                ' line only when every numeric line is either Glu or Ctl.
                ReDim EndDatum(intAnzahlZeilen - (intZählerLöschen + 1))
                ReDim EndBZWert(intAnzahlZeilen - (intZählerLöschen + 1))
                ReDim EndUhrzeit(intAnzahlZeilen - (intZählerLöschen + 1))
                ReDim EndTemperatur(intAnzahlZeilen - (intZählerLöschen + 1))

                For b As Integer = 1 To intAnzahlZeilen
                    If strTyp(b - 1) = "Glu" And (IsNumeric(strWert(b - 1))) Then
                        strDatumImport = strTag(b - 1) & "." & strM(b - 1) & "." & strJahr(b - 1)
                        ' The date text is day.month.year, for example 15.01.09, and CDate parses
                        ' it under the current culture.
                        EndDatum(intÜbernommen) = CDate(strDatumImport).ToShortDateString
                        EndBZWert(intÜbernommen) = strWert(b - 1).Trim

                        Dim strStunden As String
                        Dim strMinuten As String

                        If strStun(b - 1).Length = 1 Then
                            strStunden = "0" & strStun(b - 1)
                        Else
                            strStunden = strStun(b - 1)
                        End If

                        If strMin(b - 1).Length = 1 Then
                            strMinuten = "0" & strMin(b - 1)
                        Else
                            strMinuten = strMin(b - 1)
                        End If

                        ' Trim removes whitespace such as the CR left by the LF-only split. For
                        ' example, "0805" followed by CR yields "08" plus CR for the hour before
                        ' trimming.
                        EndUhrzeit(intÜbernommen) = strStunden.Trim & ":" & strMinuten.Trim
                        EndTemperatur(intÜbernommen) = ""

                        intÜbernommen += 1
                    End If
                Next

                Cursor.Current = Cursors.Default

                If strNameBlutzuckergerät = "GlucoMen Lx" Then
                    Durchlauf = 0
                    prozentwert = 400

                Else
                    Durchlauf = 0
                    prozentwert = 400
                End If

                ' Matches the upper bound used for the ReDim above.
                Datenbank_Durchlauf = intAnzahlZeilen - (intZählerLöschen + 1)
                Datenbankverbindung_aufbauen(False)

            Catch ex As Exception
                Cursor.Current = Cursors.Default
                MessageBox.Show("Es konnten keine Daten empfangen werden, wiederholen Sie bitte den Vorgang und überprüfen Sie gegebenenfalls, ob das Messgerät richtig an Ihren Computer angeschlossen ist bzw. der PC Modus noch aktiv ist in Ihrem Messgerät.", "Fehler beim Datenimport", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Label1.Text = "Es ist ein Fehler aufgetreten beim Datenimport!"
                ProgressBar1.Value = 0
                Button14.Enabled = True
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Runs once each time it is enabled, because it disables itself first. It tries to open COM1
    ''' to COM9 with 9600 baud, 8 data bits, no parity and one stop bit, and closes each port that
    ''' opens.
    ''' </summary>
    Private Sub TimCOMPrüfen_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimCOMPrüfen.Tick

        Dim intCounter As Integer
        Dim intAdresseGefunden As Integer
        Dim intAdresse As Integer

        TimCOMPrüfen.Enabled = False

        Cursor.Current = Cursors.WaitCursor
        For intCounter = 1 To 9

            Label1.Text = "Bitte warten, es wird nach dem COM Anschluss " & intCounter & " gesucht!"
            Label1.Refresh()
            Thread.Sleep(200)

            bParity = Rs232.DataParity.Parity_None
            iData = 8
            bStop = Rs232.DataStopBit.StopBit_1
            iCommPort = intCounter
            iBaud = 9600

            Try
                m_CommPort.Open(iCommPort, iBaud, iData, bParity, bStop, 4096)
                If m_CommPort.IsOpen Then
                    m_CommPort.Close()
                    intAdresseGefunden = intAdresseGefunden + 1
                    intAdresse = iCommPort
                End If
            Catch ex As Exception
                ' A port that fails to open hides its radio button; port 9 has no case here and no
                ' button.
                Select Case intCounter
                    Case 1
                        RadioButton1.Visible = False
                    Case 2
                        RadioButton2.Visible = False
                    Case 3
                        RadioButton3.Visible = False
                    Case 4
                        RadioButton4.Visible = False
                    Case 5
                        RadioButton5.Visible = False
                    Case 6
                        RadioButton6.Visible = False
                    Case 7
                        RadioButton7.Visible = False
                    Case 8
                        RadioButton8.Visible = False
                End Select
            End Try
        Next


        ' Exactly one open port is preselected and stored in iCommPort; for example, only COM4
        ' opening checks RadioButton4. Two or more open ports leave iCommPort at 0 for the user to
        ' choose. If port 9 is the only one found, iCommPort becomes 9 with no button checked.
        If intAdresseGefunden = 1 Then
            Select Case intAdresse
                Case 1
                    RadioButton1.Checked = True
                Case 2
                    RadioButton2.Checked = True
                Case 3
                    RadioButton3.Checked = True
                Case 4
                    RadioButton4.Checked = True
                Case 5
                    RadioButton5.Checked = True
                Case 6
                    RadioButton6.Checked = True
                Case 7
                    RadioButton7.Checked = True
                Case 8
                    RadioButton8.Checked = True
            End Select

            iCommPort = intAdresse

        Else
            iCommPort = 0
        End If
        Cursor.Current = Cursors.Default

        TabControl1.Enabled = True
        Panel1.Enabled = True

        ' With no open port, the import panels and buttons are disabled and Panel2 stays usable.
        If intAdresseGefunden = 0 Then
            Panel1.Enabled = False
            Label1.Text = "Leider steht keiner der 8 möglichen COM Anschlüsse zur Verfügung!"
            MessageBox.Show("Leider steht keiner der 8 möglichen COM Anschlüsse zur Verfügung!" & vbCrLf & vbCrLf & "Eine mögliche Ursache kann sein, das unter Umständen dass Verbindungskabel nicht mit dem PC verbunden ist oder der USB Adapter auf einen höheren COM Anschluss wie COM 8 eingestellt ist. Über Ihren Windows Gerätemanager können Sie das ganz einfach überprüfen bzw. anpassen." & vbCrLf & vbCrLf & "Ein Datenimport kann im Moment lediglich über ein Messgerät erfolgen, welches direkt über einen USB-Anschluss mit dem PC verbunden ist und von SugarBook unterstützt wird - wie zum Beispiel das ACCU-CHEK Mobile von der Firma Roche.", "Prüfung serielle Anschlüsse", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Panel4.Enabled = False
            Panel13.Enabled = False
            Panel6.Enabled = False
            Panel14.Enabled = False
            Panel5.Enabled = False
            Panel15.Enabled = False
            Panel16.Enabled = False
            Panel7.Enabled = False
            Panel9.Enabled = False
            Panel10.Enabled = False
            Panel8.Enabled = False
            Panel3.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button16.Enabled = False
            Button13.Enabled = False
            Button19.Enabled = False
            Button5.Enabled = False
            Panel2.Enabled = True
        Else
            Panel1.Enabled = True
            comports = True
            If intAdresseGefunden = 1 Then
                Panel2.Enabled = True
                Label1.Text = "Messgerät mit dem PC verbinden, nicht einschalten und per Mausklick auswählen!"
            Else
                Label1.Text = "Bitte wählen Sie einen COM Anschluss für Ihr Messgerät aus!"
            End If
        End If

    End Sub

    ''' <summary>
    ''' The three handlers differ only in the device name, which Datenimport_Finetest shows in its
    ''' status labels.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        strNameBlutzuckergerät = "Finetest-Premium"
        Datenimport_Finetest()
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        strNameBlutzuckergerät = "Finetest"
        Datenimport_Finetest()
    End Sub

    Private Sub Button22_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        strNameBlutzuckergerät = "Metrado-Gluceofine"
        Datenimport_Finetest()
    End Sub


    ''' <summary>
    ''' Reads a fixed-width dump at 4800 baud. After the start string S and a one-second wait, the
    ''' first four characters hold the record count. The rest, with CRLF pairs removed, is read as
    ''' 22-character records.
    ''' </summary>
    Public Sub Datenimport_Finetest()

        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False And RadioButton4.Checked = False And RadioButton5.Checked = False And RadioButton6.Checked = False And RadioButton7.Checked = False And RadioButton8.Checked = False Then
            MessageBox.Show("Kein gültigen Anschluss ausgewählt, bitte wählen Sie zuerst einen sereiellen Port aus.", "Kein serieller Anschluss ausgewählt", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Cursor.Current = Cursors.WaitCursor
            strTempWerte = ""
            Baud = 4800

            ProgressBar1.Maximum = 365
            ProgressBar1.Value = 0
            prozentwert = 365

            COM_verbinden()

            'Einschalten
            m_CommPort.Write(System.Text.Encoding.Default.GetBytes("S"))

            Thread.Sleep(1000)
            System.Windows.Forms.Application.DoEvents()

            ' An empty or whitespace-only reply aborts the import and closes the form.
            If strTempWerte.Trim.Length = 0 Then
                Label1.Text = "Datenimport wurde abgebrochen...Datenimport war nicht erfolgreich!"
                Refresh()
                MessageBox.Show("Es konnten keine Daten empfangen werden, wiederholen Sie bitte den Vorgang und überprüfen Sie gegebenenfalls, ob das Messgerät richtig an Ihren Computer angeschlossen ist." & vbCrLf & strTempWerte, "Fehler beim Datenimport", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
            Else


                Label1.Text = "Datenimport aus dem " & strNameBlutzuckergerät & " wird in wenigen Sekunden gestartet..."
                Label1.Refresh()
                Cursor.Current = Cursors.WaitCursor

                Thread.Sleep(3000)

                ' For example, a reply beginning "S042" gives "042" once S is removed, which means
                ' 42 records. Replacing vbNewLine only strips a complete CRLF pair inside these
                ' four characters.
                Dim strAnzahl As String = strTempWerte.Remove(4, strTempWerte.Length - 4)
                strAnzahl = strAnzahl.Replace("S", "")
                strAnzahl = strAnzahl.Replace(vbNewLine, "")
                Dim intAnzahlZeilen As Integer = CInt(strAnzahl)
                strTempWerte = strTempWerte.Remove(0, 4)
                strTempWerte = strTempWerte.Replace(vbNewLine, "")

                ' The arrays are sized from the reported count before the 365 cap below, so a
                ' larger count still gets full-size arrays while at most 365 records are read.
                ReDim EndDatum((intAnzahlZeilen - 1))
                ReDim EndBZWert((intAnzahlZeilen - 1))
                ReDim EndUhrzeit((intAnzahlZeilen - 1))
                ReDim EndTemperatur((intAnzahlZeilen - 1))
                Dim i As Integer = 0

                If intAnzahlZeilen > 365 Then
                    intAnzahlZeilen = 365
                End If

                Label1.Text = "Daten aus dem Messgerät " & strNameBlutzuckergerät & " werden jetzt formatiert..."
                Label1.Refresh()
                Cursor.Current = Cursors.WaitCursor

                Thread.Sleep(3000)

                For c As Integer = 1 To intAnzahlZeilen
                    ' Record layout by position: 0-3 header, 4-5 year, 6-7 month, 8-9 day, 10-11
                    ' hour, 12-13 minute, 14-16 value, 17-18 temperature, and 19-21 not read.
                    ' Remove throws when fewer than 22 characters remain, and this method has no
                    ' handler for it.
                    Dim strZeile As String = strTempWerte.Remove(22, strTempWerte.Length - 22)


                    ' Records whose fourth character is 5 are skipped.
                    If strZeile.Remove(4, 18).EndsWith("5") = False Then

                        Dim strTestBZ As String = strZeile.Remove(0, 14)


                        ' Only values from 20 to 600 are kept, so "120" passes and "015" does not.
                        ' CInt throws on text that is not digits.
                        If CInt(strTestBZ.Remove(3, strTestBZ.Length - 3)) >= 20 And CInt(strTestBZ.Remove(3, strTestBZ.Length - 3)) <= 600 Then

                            strZeile = strZeile.Remove(0, 4)
                            Dim strJahr As String = strZeile.Remove(2, strZeile.Length - 2)
                            strZeile = strZeile.Remove(0, 2)
                            Dim strMonat As String = strZeile.Remove(2, strZeile.Length - 2)
                            strZeile = strZeile.Remove(0, 2)
                            Dim strTag As String = strZeile.Remove(2, strZeile.Length - 2)
                            strZeile = strZeile.Remove(0, 2)
                            ' For example, a record starting "0001090115080512023" yields
                            ' 15.01.2009 and 08:05; the century is fixed to 20.
                            EndDatum(i) = strTag & "." & strMonat & ".20" & strJahr
                            Dim strStunden As String = strZeile.Remove(2, strZeile.Length - 2)
                            strZeile = strZeile.Remove(0, 2)
                            Dim strMinuten As String = strZeile.Remove(2, strZeile.Length - 2)
                            strZeile = strZeile.Remove(0, 2)
                            EndUhrzeit(i) = strStunden & ":" & strMinuten
                            ' CInt drops leading zeros, so "095" becomes "95"; the temperature
                            ' field is converted the same way.
                            EndBZWert(i) = CStr(CInt(strZeile.Remove(3, strZeile.Length - 3)))
                            strZeile = strZeile.Remove(0, 3)
                            EndTemperatur(i) = CStr(CInt(strZeile.Remove(2, strZeile.Length - 2)))
                            strZeile = strZeile.Remove(0, 2)
                            i = i + 1
                        End If
                    End If

                    ' Each pass removes exactly one record, whether kept or not, so the next
                    ' record always starts at position 0.
                    strTempWerte = strTempWerte.Remove(0, 22)
                Next

                ' i - 1 is the index of the last kept record, or -1 when no record passed the
                ' filters.
                Datenbank_Durchlauf = i - 1

                Cursor.Current = Cursors.WaitCursor
                Datenbankverbindung_aufbauen(True)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Starts a transfer at 19200 baud. The counters and buffer are reset, a byte of value 5 is
    ''' sent, a byte of value 6 follows after one second, and then Timer7 is enabled.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        intTestCountGlucomenGM = 0
        strTempWerte = ""
        intVersuchGlucomenGM = 0

        strNameBlutzuckergerät = "GlucoMen Gm"
        Baud = 19200

        ProgressBar1.Maximum = 250
        ProgressBar1.Value = 0

        COM_verbinden()
        m_CommPort.Write(System.Text.Encoding.Default.GetBytes(Chr(5)))

        Thread.Sleep(1000)
        System.Windows.Forms.Application.DoEvents()


        m_CommPort.Write(System.Text.Encoding.Default.GetBytes(Chr(6)))
        System.Windows.Forms.Application.DoEvents()

        Timer7.Enabled = True

    End Sub

    ''' <summary>
    ''' Laufwerk is the WMI DeviceID of a logical disk, such as "E:". Returns True only when free
    ''' space is reported and the volume label is exactly "ACCU-CHEK".
    ''' </summary>
    Public Function Laufwerksinfo_liefern(ByVal Laufwerk As String) As Boolean
        Dim diskInfo As ROOT.CIMV2.LogicalDisk
        diskInfo = New ROOT.CIMV2.LogicalDisk(Laufwerk)
        ' When free space is null, neither branch assigns the result, so the function returns its
        ' default, False.
        If diskInfo.IsFreeSpaceNull = False Then

            If diskInfo.VolumeName.ToString = "ACCU-CHEK" Then
                Laufwerksinfo_liefern = True
            Else
                Laufwerksinfo_liefern = False
            End If
        End If
    End Function

End Class
