' Imports a blood sugar meter's readings over a serial port into Diabetes_Werte_Tabelle for the
' current user. tmrReadCommPort drains the port byte by byte, buffering text in strTempWerte; for
' most devices the second ENQ byte (0x05) calls Datenimport_starten, which enables Timer2. Timer2
' sends one ACK byte (0x06) per tick until the text L|1|N appears or its counter reaches 485, then
' closes the port and queues Datenformatieren. Datenformatieren fills the parallel End* arrays,
' and Datenbankverbindung_aufbauen inserts each reading not already stored. The field Durchlauf is
' shared by all these stages as tick counter and progress value.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Threading  '<-----------Für das Ansteuern des Seriellen Ports und der Infrarot Schnittstelle
Imports Microsoft.Office.Interop

Partial Public Class BZ_IMPORT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Serial port wrapper opened by COM_verbinden, read by tmrReadCommPort_Tick, written to by
    ''' Timer2_Tick and closed by com_trennen or Timer2_Tick.
    ''' </summary>
    Private m_CommPort As New Rs232  '<-----------Für das Ansteuern des Seriellen Ports und der Infrarot Schnittstelle
    ''' <summary>
    ''' COM port number, where 0 means no port is chosen and makes COM_verbinden leave the read
    ''' timer off. Load sets it to 1 and a failed open resets it to 0.
    ''' </summary>
    Dim iCommPort As Integer       '<-----------Für das Ansteuern des Seriellen Ports und der Infrarot Schnittstelle
    Dim iBaud As Integer        '<-----------Für das Ansteuern des Seriellen Ports und der Infrarot Schnittstelle
    Dim iData As Integer        '<-----------Für das Ansteuern des Seriellen Ports und der Infrarot Schnittstelle
    ''' <summary>
    ''' Stop bits and parity are chosen per device name in COM_verbinden just before the port is
    ''' opened.
    ''' </summary>
    Dim bStop As Rs232.DataStopBit       '<-----------Für das Ansteuern des Seriellen Ports und der Infrarot Schnittstelle
    Dim bParity As Rs232.DataParity    '<-----------Für das Ansteuern des Seriellen Ports und der Infrarot Schnittstelle
    ''' <summary>
    ''' Durchlauf does double duty. In Timer2_Tick it counts ticks: 2 triggers the empty-buffer
    ''' check and 485 marks the end of collection. From Datenformatieren on it is the progress bar
    ''' value, starting at 480 and rising by one per database row.
    ''' </summary>
    Dim Durchlauf As Integer    '<---------Für die ProgressBar bei der Verarbeitung der Daten in der Blutzucker-Tabelle
    Dim integer_array_menge As Integer '<-Für eventuelle Rückgabe der Anzahl der übernommenen Werte etc.
    ''' <summary>
    ''' Counts ENQ bytes seen by tmrReadCommPort_Tick. The import starts only on the byte that makes
    ''' it exactly 2, and nothing in this class resets it.
    ''' </summary>
    Dim comm_enq_durchlauf As Integer '<-Für eventuelle Rückgabe der Anzahl der übernommenen Werte etc.
    ''' <summary>
    ''' Last valid index into the End* arrays, set by Datenformatieren and used as the upper bound
    ''' of the database loop.
    ''' </summary>
    Dim Datenbank_Durchlauf As Integer '<-Für eventuelle Rückgabe der Anzahl der übernommenen Werte etc.
    ''' <summary>
    ''' Divisor for the database progress percentage, set to 960 by Datenformatieren.
    ''' </summary>
    Dim prozentwert As Integer
    ''' <summary>
    ''' Raw text received from the meter, grown by WriteMessage one character per received byte.
    ''' </summary>
    Dim strTempWerte As String '<------------------Zum eintragen der Temporären Werte beim einlesen der Daten vom Messgerät.
    ''' <summary>
    ''' Copy of strTempWerte taken by Timer2_Tick. Datenformatieren reads it and then reuses it to
    ''' hold only the extracted result records.
    ''' </summary>
    Dim strTempWerte_Final As String
    Dim DBds As DataSet
    Dim DA As OleDbDataAdapter
    Dim cmd As OleDbCommand
    ''' <summary>
    ''' EndDatum, EndBZWert, EndUhrzeit and EndTemperatur are parallel arrays, so the same index
    ''' describes one reading. Datenformatieren sizes and fills them, and
    ''' Datenbankverbindung_aufbauen reads them and then clears their contents.
    ''' </summary>
    Dim EndDatum() As String '<--Array für die perfekt formatierte Datum dieser kann dynamisch sich anpassen.
    Dim EndBZWert() As String '<--Array für die perfekt formatierte Datum dieser kann dynamisch sich anpassen.
    Dim EndUhrzeit() As String '<--Array für die perfekt formatierte Datum dieser kann dynamisch sich anpassen.
    Dim EndAktivitäten() As String '<--Array für die perfekt formatierte Datum dieser kann dynamisch sich anpassen.
    Dim EndTemperatur() As String '<--Array für die perfekt formatierte Datum dieser kann dynamisch sich anpassen.
    ''' <summary>
    ''' Device name, compared in COM_verbinden and tmrReadCommPort_Tick to pick serial settings and
    ''' byte handling. Datenformatieren sets it from the model IDs found in the received text.
    ''' </summary>
    Dim strNameBlutzuckergerät As String
    ''' <summary>
    ''' Baud rate handed to the port on open; Load sets 9600.
    ''' </summary>
    Dim Baud As Integer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents tmrReadCommPort As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    ''' <summary>
    ''' True when the text mmol/L occurs anywhere in the parsed results, so one unit applies to
    ''' every reading of an import.
    ''' </summary>
    Dim Masseinheit_mmol As Boolean
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents TimCOMPrüfen As System.Windows.Forms.Timer
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Drains every available byte, one per Read(1) call, until Read returns -1. For devices other
    ''' than GlucoMen Gm and OneTouch UltraEasy, ENQ bytes are counted and the second one starts the
    ''' import; that ENQ is not buffered, while the first and any later ENQ are. For those two named
    ''' devices every byte is buffered and no import is started here.
    ''' </summary>
    Private Sub tmrReadCommPort_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReadCommPort.Tick
        Try
            While (m_CommPort.Read(1) <> -1)
                If strNameBlutzuckergerät <> "GlucoMen Gm" And strNameBlutzuckergerät <> "OneTouch UltraEasy" Then
                    ' First ENQ: the user is told a meter answered and the selection panels are
                    ' locked.
                    If m_CommPort.InputStream(0) = &H5 Then
                        comm_enq_durchlauf = comm_enq_durchlauf + 1
                        Label1.Text = "Blutzucker-Messgerät gefunden an COM-" & iCommPort & " prüfe Konfiguration, bitte warten..."
                        Panel1.Enabled = False
                        Panel2.Enabled = False
                        Cursor.Current = Cursors.WaitCursor
                    End If
                    ' Only the ENQ that brings the count to exactly 2 starts the import, so a
                    ' third ENQ is buffered instead of restarting it.
                    If m_CommPort.InputStream(0) = &H5 And comm_enq_durchlauf = 2 Then

                        Cursor.Current = Cursors.WaitCursor
                        Panel1.Enabled = False
                        Panel2.Enabled = False
                        Button14.Enabled = False
                        Label1.Text = "Datenimport vom Messgerät " & strNameBlutzuckergerät & " wird in ca. 1 Sekunde gestartet..."
                        ' The label is refreshed before the blocking 1.5-second sleep so the
                        ' message is visible during the wait.
                        Label1.Refresh()
                        System.Threading.Thread.Sleep(1500)
                        Datenimport_starten()
                    Else
                        'Hier alles einsammeln und an die WriteMessage Funktion übergeben.
                        WriteMessage(Chr(m_CommPort.InputStream(0)), False)
                    End If
                Else
                    'Hier alles einsammeln und an die WriteMessage Funktion übergeben.
                    WriteMessage(Chr(m_CommPort.InputStream(0)), False)
                End If
            End While
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reopens the port for the current device: odd parity only for GlucoMen Lx and two stop bits
    ''' only for GlucoMen Gm, otherwise no parity and one stop bit, with 8 data bits at the rate in
    ''' Baud. The read timer is enabled before the open. On failure the Catch turns the timer off
    ''' again, clears all four port radio buttons and sets iCommPort to 0, so the user must pick
    ''' another port.
    ''' </summary>
    Public Sub COM_verbinden()
        If iCommPort = 0 Then
            tmrReadCommPort.Enabled = False
        Else
            tmrReadCommPort.Enabled = True
            Try
                ' Closing an already open port first lets this be called again after the port or
                ' device changes.
                If m_CommPort.IsOpen Then
                    m_CommPort.Close()
                End If
                If strNameBlutzuckergerät = "GlucoMen Lx" Then
                    bParity = Rs232.DataParity.Pariti_Odd
                Else
                    bParity = Rs232.DataParity.Parity_None
                End If
                iData = 8 '8 Data Bits
                If strNameBlutzuckergerät = "GlucoMen Gm" Then
                    bStop = Rs232.DataStopBit.StopBit_2 '2 Stop Bits
                Else
                    bStop = Rs232.DataStopBit.StopBit_1 '1 Stop Bit
                End If
                iBaud = Baud 'Baud Rate normal sind es 9600 Baud
                m_CommPort.Open(iCommPort, iBaud, iData, bParity, bStop, 4 * 1024)
                If m_CommPort.IsOpen Then
                    Label1.Text = "Verbindung zum Blutzucker-Messgerät wird gesucht über COM-" & iCommPort
                Else
                    Label1.Text = "Keine Verbindung verfügbar..."
                End If
            Catch ex As Exception
                tmrReadCommPort.Enabled = False
                MessageBox.Show("Dieser Com-Port steht aktuell nicht zur Verfügung in Ihrem System!" & vbCrLf _
                       & vbCrLf _
                       & "Mögliche Ursache: Ein anderes Gerät z.B. ein Drucker blockiert den seriellen Port.", "Fehler auf COM-" & iCommPort, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                RadioButton1.Checked = False
                RadioButton2.Checked = False
                RadioButton3.Checked = False
                RadioButton4.Checked = False
                iCommPort = 0
                Label1.Text = "Bitte einen gültigen und funktionierenden COM-Anschluss auswählen!"
            End Try
        End If
    End Sub
    Public Sub com_trennen()
        m_CommPort.Close()
    End Sub
    ''' <summary>
    ''' Appends the given text to the raw buffer strTempWerte.
    ''' </summary>
    Private Sub WriteMessage(ByVal message As String, ByVal linefeed As Boolean)
        strTempWerte = strTempWerte & message 'Werte einlesen solange Chrw(6) eingeht.
    End Sub
    ''' <summary>
    ''' One step of the collection loop started by Datenimport_starten. On the tick where Durchlauf
    ''' is 2, an empty buffer aborts the import and closes the form. Otherwise the buffer is
    ''' searched for L|1|N. While that text is absent, the buffer is copied to strTempWerte_Final,
    ''' one ACK byte is sent and Durchlauf advances by one.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Cursor.Current = Cursors.WaitCursor
        ' Durchlauf is 2 only on the third tick, after two ACKs have gone out, so silence counts
        ' as failure only after two acknowledgements.
        If Durchlauf = 2 And strTempWerte.Length = 0 Then
            tmrReadCommPort.Enabled = False
            Timer2.Enabled = False
            m_CommPort.Close()
            Label1.Text = "Datenimport wurde abgebrochen...Datenimport war nicht erfolgreich!"
            Me.Refresh()
            MessageBox.Show("Es konnten keine Daten empfangen werden, wiederholen Sie bitte den Vorgang und überprüfen Sie gegebenenfalls, ob das Messgerät richtig an Ihren Computer angeschlossen ist." & vbCrLf & strTempWerte, "Fehler beim Datenimport", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        Else
            ' On the tick that finds the marker the copy is not refreshed, so Datenformatieren
            ' parses the text copied on the previous tick.
            If strTempWerte.IndexOf("L|1|N") <> -1 Then
                Durchlauf = 485
            Else
                If strTempWerte.IndexOf("L|1|N") = -1 Then
                    strTempWerte_Final = strTempWerte
                End If
            End If

            ' 485 is reached either through the marker or by counting. After 485 ACK ticks without
            ' the marker, the next tick copies the buffer and ends collection the same way.
            If Durchlauf = 485 Then

                Timer2.Enabled = False '<-------Timer beenden
                com_trennen() '<-----------COMM-Port wird wieder geschlossen!
                ' Timer2 is stopped and the port closed first, so no further ACKs are sent while
                ' parsing runs. It runs on the UI thread, which owns the controls it updates, once
                ' this tick has returned.
                BeginInvoke(New MethodInvoker(AddressOf Datenformatieren))

            Else
                Durchlauf = Durchlauf + 1
                ProgressBar1.Value = Durchlauf
                ' Example: at Durchlauf 48 the label shows CInt(48 / 960 * 100) = 5 percent.
                Label1.Text = "Der Datenimport läuft und ist zu " & CInt(Durchlauf / 960 * 100) & " Prozent erledigt"
                Label1.Refresh()
                ProgressBar1.Refresh()

                Dim byteSendData() As Byte
                ' ReDim byteSendData(0) gives a one-element array that carries the single ACK
                ' byte.
                ReDim byteSendData(0)

                Try
                    byteSendData(0) = &H6

                    m_CommPort.Write(byteSendData)
                Catch ex As Exception
                    ' A write failure stops Timer2 and enables Button14 again, so the form can be
                    ' closed.
                    Timer2.Enabled = False
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("Unable to write to comm port")
                    Button14.Enabled = True
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turns the collected text into readings. Lines with a ^B or ^P result marker are cut to start
    ''' at ^^^Glucose and re-joined, each ending in a pipe. The markers then become pipes and
    ''' ^^^Glucose| is removed, leaving three pipe fields per reading. Example: a line ending
    ''' ^^^Glucose|93|mg/dL^P|||||||stamp becomes 93|mg/dL|stamp|, so after Split the values sit at
    ''' 0, 3, 6 and the timestamps at 2, 5, 8. Any exception shows its message and skips the
    ''' database step.
    ''' </summary>
    Public Sub Datenformatieren()
        Cursor.Current = Cursors.WaitCursor
        Try '<-Perfekt, denn jetzt werden die einzelnen Werte in Arrays geschrieben und deren See Adresse perfekt zueinander passend.
            Dim sr As New System.IO.StringReader(strTempWerte_Final)
            Dim line As String
            line = ""
            strTempWerte_Final = ""
            Dim Durchlauf_for As Integer
            Dim Integer_For_Datenübernahme As Integer
            ' The name is reset here, then set from the first line naming one of the listed model
            ' IDs; once found, later lines leave it unchanged.
            strNameBlutzuckergerät = "Unbekannt"
            While sr.Peek <> -1
                line = sr.ReadLine '<-----------Bis zum ersten erkannten Horizontal-Tabulator wird alles als die Header Zeile erkannt.
                Threading.Thread.Sleep(1)
                If strNameBlutzuckergerät = "Unbekannt" Then
                    If line.IndexOf("Bayer6115") <> -1 Then
                        strNameBlutzuckergerät = "BREZZE"
                    ElseIf line.IndexOf("Bayer6116") <> -1 Then
                        strNameBlutzuckergerät = "BREZZE"
                    ElseIf line.IndexOf("Bayer7150") <> -1 Then
                        strNameBlutzuckergerät = "CONTOURE"
                    ElseIf line.IndexOf("Bayer3950") <> -1 Then
                        strNameBlutzuckergerät = "DEX"
                    ElseIf line.IndexOf("Bayer3883") <> -1 Then
                        strNameBlutzuckergerät = "ELITE_XL"
                    Else
                        strNameBlutzuckergerät = "Unbekannt"
                    End If
                End If
                ' Six marker variants are accepted, and each matching line counts one reading in
                ' Durchlauf_for.
                If line.IndexOf("^B|||||||") <> -1 Or line.IndexOf("^P|||||||") <> -1 Or line.IndexOf("^B|||A||||") <> -1 Or line.IndexOf("^B|||B||||") <> -1 Or line.IndexOf("^P|||A||||") <> -1 Or line.IndexOf("^P|||B||||") <> -1 Then
                    Durchlauf_for = Durchlauf_for + 1
                    Dim ergebnis As String
                    ' Remove keeps the text from ^^^Glucose on. If that text is missing, IndexOf
                    ' gives -1 and Remove throws, which ends the whole parse in the Catch.
                    ergebnis = line.Remove(0, line.IndexOf("^^^Glucose"))
                    strTempWerte_Final = strTempWerte_Final & ergebnis & "|" & vbCrLf
                End If
            End While
            sr.Close()
            ' Each marker becomes a single pipe, which separates the unit from the timestamp.
            strTempWerte_Final = strTempWerte_Final.Replace("^B|||A||||", "|")
            strTempWerte_Final = strTempWerte_Final.Replace("^P|||A||||", "|")
            strTempWerte_Final = strTempWerte_Final.Replace("^B|||B||||", "|")
            strTempWerte_Final = strTempWerte_Final.Replace("^P|||B||||", "|")
            strTempWerte_Final = strTempWerte_Final.Replace("^B|||||||", "|")
            strTempWerte_Final = strTempWerte_Final.Replace("^P|||||||", "|")
            strTempWerte_Final = strTempWerte_Final.Replace("^^^Glucose|", "")

            ' VB array bounds are upper indexes, so these arrays have Durchlauf_for + 1 slots, of
            ' which only 0 to Durchlauf_for - 1 are filled.
            Dim time(Durchlauf_for) As String
            Dim monat(Durchlauf_for) As String
            Dim tag(Durchlauf_for) As String
            Dim jahr(Durchlauf_for) As String
            Dim BZ_Wert(Durchlauf_for) As String

            ' Database progress runs from 480 towards 960, so the bar starts at half (480 / 960 =
            ' 50 percent) and each processed row adds one.
            prozentwert = 960
            Durchlauf = 480
            Integer_For_Datenübernahme = Durchlauf_for - 1
            integer_array_menge = Durchlauf_for - 1

            Cursor.Current = Cursors.WaitCursor
            tmrReadCommPort.Enabled = False
            Label1.Text = "Daten aus dem Messgerät " & strNameBlutzuckergerät & " werden jetzt formatiert"
            Label1.Refresh()
            Threading.Thread.Sleep(2500)
            ProgressBar1.Value = Durchlauf

            If strTempWerte_Final.IndexOf("mmol/L") > 0 Then
                Masseinheit_mmol = True
            Else
                Masseinheit_mmol = False
            End If

            Dim Teile_insgesamt() As String = strTempWerte_Final.Split(New Char() {"|"c})
            Dim Teile_Position As Integer
            Teile_Position = 0

            'Werte in die Arrays überspielen, Teil Blutzuckerwert:
            For Durchlauf_for = 0 To Integer_For_Datenübernahme
                ' Trim also strips the CR/LF that each record's trailing pipe leaves at the start
                ' of the next field.
                BZ_Wert(Durchlauf_for) = Teile_insgesamt(Teile_Position).Trim '<---DIE BZ WERTE
                Teile_Position = Teile_Position + 3
            Next Durchlauf_for
            'Werte in die Arrays überspielen, Teil Datum und Uhrzeit:
            Teile_Position = 2
            For Durchlauf_for = 0 To Integer_For_Datenübernahme
                Dim help, zeitstempel As String
                ' The stamp is read by position: characters 0-3 are the year, 4-5 the month, 6-7
                ' the day, 8-9 the hour, and everything from index 10 on the minutes. A stamp
                ' shorter than 10 characters makes Remove throw.
                zeitstempel = Teile_insgesamt(Teile_Position)
                jahr(Durchlauf_for) = zeitstempel.Remove(4, zeitstempel.Length - 4).Trim '<------Das Jahr (yyyy)
                help = zeitstempel.Remove(0, 6).Trim
                tag(Durchlauf_for) = help.Remove(2, help.Length - 2).Trim '<--Der TAG (dd)
                help = zeitstempel.Remove(0, 4).Trim
                monat(Durchlauf_for) = help.Remove(2, help.Length - 2).Trim '<-----Der Monat (MM)

                Dim help2, stunde As String
                help2 = zeitstempel.Remove(0, 8).Trim
                stunde = help2.Remove(2, help2.Length - 2).Trim

                Dim minuten As String
                minuten = zeitstempel.Remove(0, 10).Trim
                time(Durchlauf_for) = stunde & ":" & minuten '<------Die Uhrzeit
                Teile_Position = Teile_Position + 3
            Next Durchlauf_for

            ' After the previous loop Durchlauf_for equals the reading count, so each ReDim gives
            ' one slot per reading; with no readings the arrays become empty.
            ReDim EndDatum(Durchlauf_for - 1)
            ReDim EndBZWert(Durchlauf_for - 1)
            ReDim EndUhrzeit(Durchlauf_for - 1)
            ReDim EndTemperatur(Durchlauf_for - 1)
            For Durchlauf_for = 0 To Integer_For_Datenübernahme
                Dim datumsteile(4) As String
                datumsteile(0) = tag(Durchlauf_for)
                datumsteile(1) = "."
                datumsteile(2) = monat(Durchlauf_for)
                datumsteile(3) = "."
                datumsteile(4) = jahr(Durchlauf_for)
                ' IsDate and CDate parse with the current culture. An unparseable date takes the
                ' previous reading's date, or today's date for the first reading.
                If IsDate(String.Concat(datumsteile)) = False Then
                    If Durchlauf_for > 0 Then
                        EndDatum(Durchlauf_for) = EndDatum(Durchlauf_for - 1)
                    Else
                        EndDatum(Durchlauf_for) = CDate(String.Concat(CStr(System.DateTime.Now.Day), ".", CStr(System.DateTime.Now.Month), ".", CStr(System.DateTime.Now.Year))).ToShortDateString
                    End If
                Else

                    EndDatum(Durchlauf_for) = CDate(String.Concat(tag(Durchlauf_for), ".", monat(Durchlauf_for), ".", jahr(Durchlauf_for))).ToShortDateString
                End If

                ' Readings of four or more characters lose one character. With a dot at position 1
                ' the fourth character goes, so "5.55" becomes "5.5". Otherwise the fifth
                ' character goes, where there is one, so "10.25" becomes "10.2" and "12.3" stays.
                ' Shorter readings pass unchanged.
                If BZ_Wert(Durchlauf_for).Length >= 4 Then 'Beim COMPASS sind das Punkte Minus es wird nach der ersten Stelle der Punkt gesetzt obwohl keiner da ist und dann hier aus herausgeschnitten..
                    If BZ_Wert(Durchlauf_for).IndexOf(".") = 1 Then
                        EndBZWert(Durchlauf_for) = BZ_Wert(Durchlauf_for).Remove(3, 1)
                    Else
                        EndBZWert(Durchlauf_for) = BZ_Wert(Durchlauf_for).Remove(4, Math.Min(1, BZ_Wert(Durchlauf_for).Length - 4))
                    End If
                Else
                    EndBZWert(Durchlauf_for) = BZ_Wert(Durchlauf_for)
                End If
                EndUhrzeit(Durchlauf_for) = time(Durchlauf_for)
                EndTemperatur(Durchlauf_for) = "" 'Temperatur gibt es hier nicht!
            Next Durchlauf_for
            ' Durchlauf_for equals the reading count here, so Datenbank_Durchlauf becomes the last
            ' index.
            Datenbank_Durchlauf = Durchlauf_for - 1
            ' False means the Temperatur column is written empty for this import.
            Datenbankverbindung_aufbauen(False)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the End* arrays to Diabetes_Werte_Tabelle for Class_Daten.UserName. For each index it
    ''' first selects rows with the same date, time, value and user, and inserts only when none
    ''' exists, so importing the same readings again adds no duplicates. Gesammelt_BZ_Eintrag counts
    ''' the inserts for the final message. The loop stops at the first entry whose date does not
    ''' parse, and a failing row shows its exception before the loop moves on.
    ''' </summary>
    Public Sub Datenbankverbindung_aufbauen(ByVal BoolTemperatur As Boolean)
        Cursor.Current = Cursors.WaitCursor
        Dim BZ_Wert_mmol_gewandelt As Decimal
        Dim Durchlauf_for As Integer

        Dim Commandtext As String
        Dim sql_str As String
        Dim Gesammelt_BZ_Eintrag As Integer = 0

        For Durchlauf_for = 0 To Datenbank_Durchlauf
            If IsDate(EndDatum(Durchlauf_for)) = False Then
                Exit For
            End If
            Durchlauf = Durchlauf + 1
            ProgressBar1.Value = Durchlauf
            Label1.Text = "Datenbankimport läuft und ist zu " & CInt(Durchlauf / prozentwert * 100) & " Prozent erledigt"
            ProgressBar1.Refresh()
            Label1.Refresh()
            ProgressBar1.Refresh()
            System.Threading.Thread.Sleep(50)

            DBds = New DataSet
            If Masseinheit_mmol = True Then
                ' The stored mmol value is divided by 10 before conversion; for example 55 gives
                ' 55 / 100 * 10 = 5.5.
                BZ_Wert_mmol_gewandelt = (CDbl(EndBZWert(Durchlauf_for)) / 100) * 10
            End If
            ' OleDb binds ? placeholders by position, not by the @p names, so parameters must be
            ' added in placeholder order.
            Commandtext = "Select ID from Diabetes_Werte_Tabelle where Datum = ? and Uhrzeit = ? and Blutzucker = ? and BenutzerLoginName = ?"
            cmd = New OleDbCommand(Commandtext, Form1.Mainform.conn)
            cmd.Parameters.Add("@p0", OleDbType.Date).Value = CDate(EndDatum(Durchlauf_for))
            cmd.Parameters.Add("@p1", OleDbType.VarChar, 10).Value = EndUhrzeit(Durchlauf_for)
            If Masseinheit_mmol = True Then
                cmd.Parameters.Add("@p2", OleDbType.Double).Value = Maßeinheit_Wert_mmol_umwandeln(BZ_Wert_mmol_gewandelt)
            Else
                cmd.Parameters.Add("@p2", OleDbType.Double).Value = EndBZWert(Durchlauf_for)
            End If
            cmd.Parameters.Add("@p3", OleDbType.VarChar, 50).Value = Class_Daten.UserName
            DA = New OleDbDataAdapter(cmd)
            Try
                ' Fill opens and closes a closed connection by itself, so the lookup needs no
                ' explicit Open.
                DA.Fill(DBds, "Diabetes_Werte_Tabelle")
                If DBds.Tables(0).Rows.Count = 0 Then
                    Gesammelt_BZ_Eintrag = Gesammelt_BZ_Eintrag + 1
                    ' The eleven parameters below are added in the order of this column list. The
                    ' gaps in their names (p3, then p8) do not matter, but reordering the Add
                    ' calls would move values into the wrong columns.
                    sql_str = "INSERT INTO Diabetes_Werte_Tabelle (BenutzerLoginName, Datum, Uhrzeit, Blutzucker, Insulinart_1, Insulinart_2, Insulinart_3, Bemerkung_BE, Besondere_Aktivitäten, Wochenzahl, Temperatur) VALUES (?,?,?,?,?,?,?,?,?,?,?)"
                    cmd = New OleDbCommand(sql_str, Form1.Mainform.conn)
                    Dim field_0 As OleDb.OleDbParameter
                    field_0 = cmd.Parameters.Add("@p0", OleDbType.VarChar, 50, "BenutzerLoginName")
                    field_0.Value = Class_Daten.UserName
                    Dim field_1 As OleDb.OleDbParameter
                    field_1 = cmd.Parameters.Add("@p1", OleDbType.DBDate, 10, "Datum")
                    ' The date goes in as a dd/MM/yyyy string; the escaped slashes stay literal
                    ' whatever the culture's date separator is.
                    field_1.Value = Format(CDate(EndDatum(Durchlauf_for)), "dd\/MM\/yyyy")
                    Dim field_2 As OleDb.OleDbParameter
                    field_2 = cmd.Parameters.Add("@p2", OleDbType.VarChar, 10, "Uhrzeit")
                    field_2.Value = EndUhrzeit(Durchlauf_for)
                    If Masseinheit_mmol = True Then
                        Dim field_3 As OleDb.OleDbParameter
                        field_3 = cmd.Parameters.Add("@p3", OleDbType.Integer, 8, "Blutzucker")
                        field_3.Value = Maßeinheit_Wert_mmol_umwandeln(BZ_Wert_mmol_gewandelt)
                    Else
                        Dim field_3 As OleDb.OleDbParameter
                        field_3 = cmd.Parameters.Add("@p3", OleDbType.Integer, 8, "Blutzucker")
                        field_3.Value = EndBZWert(Durchlauf_for)
                    End If
                    Dim field_8 As OleDb.OleDbParameter
                    field_8 = cmd.Parameters.Add("@p8", OleDbType.VarChar, 50, "Insulinart_1")
                    field_8.Value = Class_Daten.strNormalInsulin

                    Dim field_9 As OleDb.OleDbParameter
                    field_9 = cmd.Parameters.Add("@p9", OleDbType.VarChar, 50, "Insulinart_2")
                    field_9.Value = Class_Daten.strBasalInsulin

                    Dim field_10 As OleDb.OleDbParameter
                    field_10 = cmd.Parameters.Add("@p10", OleDbType.VarChar, 50, "Insulinart_3")
                    field_10.Value = Class_Daten.strSonstigesInsulin

                    Dim field_11 As OleDb.OleDbParameter
                    field_11 = cmd.Parameters.Add("@p11", OleDbType.VarChar, 200, "Bemerkung_BE")
                    field_11.Value = "GERÄTEIMPORT"
                    Dim field_12 As OleDb.OleDbParameter

                    ' Activities come from EndAktivitäten only for this device name; every other
                    ' device gets "-".
                    If strNameBlutzuckergerät = "ACCU-CHEK Mobile" Then
                        field_12 = cmd.Parameters.Add("@p12", OleDbType.VarChar, 100, "Besondere_Aktivitäten")
                        field_12.Value = EndAktivitäten(Durchlauf_for)
                    Else
                        field_12 = cmd.Parameters.Add("@p12", OleDbType.VarChar, 100, "Besondere_Aktivitäten")
                        field_12.Value = "-"
                    End If
                    Dim field_13 As OleDb.OleDbParameter
                    field_13 = cmd.Parameters.Add("@p13", OleDbType.Integer, 8, "Wochenzahl")
                    ' The week number uses Monday as the first day and the system's first-week
                    ' rule.
                    field_13.Value = DatePart(DateInterval.WeekOfYear, CDate(EndDatum(Durchlauf_for)), FirstDayOfWeek.Monday, FirstWeekOfYear.System)
                    Dim field_14 As OleDb.OleDbParameter
                    field_14 = cmd.Parameters.Add("@p14", OleDbType.VarChar, 5, "Temperatur")
                    If BoolTemperatur = True Then
                        field_14.Value = EndTemperatur(Durchlauf_for)
                    Else
                        field_14.Value = ""
                    End If

                    ' The connection is opened if closed and closed after each insert whatever its
                    ' state was before, so it is left closed between rows.
                    If Form1.Mainform.conn.State = ConnectionState.Closed Then
                        Form1.Mainform.conn.Open()
                    End If
                    cmd.ExecuteNonQuery()
                    If Form1.Mainform.conn.State = ConnectionState.Open Then
                        Form1.Mainform.conn.Close()
                    End If
                End If
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                MessageBox.Show(ex.ToString)
                Button14.Enabled = True
            End Try
        Next Durchlauf_for
        ' Completion: all timers stop and the bar is filled. Button14 is enabled again, which also
        ' lets Esc close the form. Array.Clear sets the End* entries to Nothing but keeps their
        ' lengths.
        Cursor.Current = Cursors.Default
        Timer2.Enabled = False
        Timer1.Enabled = False
        tmrReadCommPort.Enabled = False
        Durchlauf = 100
        ProgressBar1.Value = ProgressBar1.Maximum
        ProgressBar1.Refresh()
        If Gesammelt_BZ_Eintrag = 1 Then
            Label1.Text = "Datenimport aus dem " & strNameBlutzuckergerät & " erfolgreich beendet, " & Gesammelt_BZ_Eintrag & " Datensatz hinzugefügt!"
        Else
            Label1.Text = "Datenimport aus dem " & strNameBlutzuckergerät & " erfolgreich beendet, " & Gesammelt_BZ_Eintrag & " Datensätze hinzugefügt!"
        End If

        Label1.Refresh()
        Panel1.Enabled = False
        Panel2.Enabled = False
        Button14.Enabled = True
        Durchlauf = 0
        Array.Clear(EndDatum, 0, EndDatum.Length)
        Array.Clear(EndUhrzeit, 0, EndUhrzeit.Length)
        Array.Clear(EndBZWert, 0, EndBZWert.Length)
        Array.Clear(EndTemperatur, 0, EndTemperatur.Length)
    End Sub
    ''' <summary>
    ''' Resets the tick counter so the checks in Timer2_Tick for 2 and 485 count from zero, then
    ''' enables Timer2 to begin the ACK loop.
    ''' </summary>
    Public Sub Datenimport_starten()
        Durchlauf = 0
        System.Threading.Thread.Sleep(500)
        Timer2.Enabled = True 'Danach erfolgt die eigentliche Verarbeitung der Datensätze (BZ Sync. Tabelle)
    End Sub
    ''' <summary>
    ''' Same counter reset and half-second pause as Datenimport_starten, without enabling Timer2.
    ''' </summary>
    Public Sub Datenimport_starten_manuell()
        Durchlauf = 0
        System.Threading.Thread.Sleep(500)
    End Sub

    ''' <summary>
    ''' Defaults to COM port 1 at 9600 baud, passes the form and each panel to abrunden with 20 as
    ''' the last argument, and then enables TimCOMPrüfen.
    ''' </summary>
    Private Sub BZ_IMPORT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        iCommPort = 1
        Baud = 9600
        abrunden(Me, 0, 0, Me.Width, Me.Height, 20)
        abrunden(Panel1, 0, 0, Panel1.Width, Panel1.Height, 20)
        abrunden(Panel2, 0, 0, Panel2.Width, Panel2.Height, 20)
        abrunden(Panel3, 0, 0, Panel3.Width, Panel3.Height, 20)
        abrunden(Panel4, 0, 0, Panel4.Width, Panel4.Height, 20)
        abrunden(Panel5, 0, 0, Panel5.Width, Panel5.Height, 20)
        abrunden(Panel6, 0, 0, Panel6.Width, Panel6.Height, 20)
        abrunden(Panel7, 0, 0, Panel7.Width, Panel7.Height, 20)
        abrunden(Panel9, 0, 0, Panel9.Width, Panel9.Height, 20)
        abrunden(Panel13, 0, 0, Panel13.Width, Panel13.Height, 20)
        abrunden(Panel14, 0, 0, Panel14.Width, Panel14.Height, 20)
        abrunden(Panel15, 0, 0, Panel15.Width, Panel15.Height, 20)
        abrunden(Panel16, 0, 0, Panel16.Width, Panel16.Height, 20)
        abrunden(Panel10, 0, 0, Panel10.Width, Panel10.Height, 20)
        Label1.Text = "Bitte warten, es folgt die Suche nach den COM Anschlüssen 1 bis 8!"
        Cursor.Current = Cursors.WaitCursor
        TimCOMPrüfen.Enabled = True
    End Sub
    ''' <summary>
    ''' Esc (27) closes the form only while Button14 is enabled. Button14 is disabled when an import
    ''' starts, so Esc cannot interrupt one.
    ''' </summary>
    Private Sub KeyPress_prüfen(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Asc(e.KeyChar) = 27 Then
            If Button14.Enabled = True Then
                Me.Close()
            End If
        End If
    End Sub
End Class
