' Serial data import for several FreeStyle meters and the OneTouch Ultra, as part of the BZ_IMPORT
' form. The eight radio buttons store a port number in iCommPort. The tab change handler shows
' instructions and switches off tmrReadCommPort, except on the first page, where it connects
' instead. Each FreeStyle button records the meter name, baud rate and progress maximum, calls
' COM_verbinden, writes the ASCII command "mem" plus a carriage return and starts Timer1. The two
' formatting routines turn the received text in strTempWerte into the shared arrays EndDatum,
' EndBZWert, EndUhrzeit and EndTemperatur, set Durchlauf, prozentwert and Datenbank_Durchlauf, and
' then hand over to Datenbankverbindung_aufbauen(False).
Imports System.Text
Imports System.Windows
Imports Microsoft.Office.Interop
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports ZalbeRen.Smtp
Imports SoftwareFX.ChartFX.Lite
Imports System.Net.Mail
Imports System.Threading

Partial Public Class BZ_IMPORT
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Counts CheckedChanged events from the eight port radio buttons; the radio handler calls
    ''' COM_verbinden only once this is above 1.
    ''' </summary>
    Dim intPortwechsel As Integer
    ''' <summary>
    ''' Read by the tab change handler: while it is False, the label on every page except a
    ''' focusable TabPage10 ends with the message that no import is possible.
    ''' </summary>
    Dim comports As Boolean

    ''' <summary>
    ''' WithEvents lets the Handles clauses in this class attach directly to these controls' events.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage

    ''' <summary>
    ''' One handler for all eight port buttons. When the buttons share a container, switching from
    ''' one to another raises two events: one for the button being cleared and one for the button
    ''' being set. The counter therefore rises by two per switch. The ElseIf chain tests the buttons
    ''' in order, so the port number comes from the lowest numbered checked button; checking
    ''' RadioButton3 sets iCommPort to 3.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged, RadioButton6.CheckedChanged, RadioButton7.CheckedChanged, RadioButton8.CheckedChanged
        'Je nach ausgewählten COM-Port wird der ausgewählt RadioButton ihn verwenden 
        intPortwechsel = intPortwechsel + 1
        If RadioButton1.Checked Then
            ' Assigning Checked = True to a button that is already checked changes nothing and
            ' raises no further CheckedChanged event.
            iCommPort = 1
            RadioButton1.Checked = True
            ' Panel2 is enabled as soon as any port is chosen. The import buttons separately
            ' refuse to run while all eight buttons are unchecked.
            Panel2.Enabled = True
            Label1.Text = "Messgerät mit dem PC verbinden, nicht einschalten und per Mausklick auswählen!"
            ' intPortwechsel counts every CheckedChanged event, and the first one never connects. Focus()
            ' asks the page for input focus and returns whether it got it. Because And does not
            ' short-circuit, Focus runs on every event.
            If intPortwechsel > 1 And TabPage1.Focus Then
                COM_verbinden()
            End If
        ElseIf RadioButton2.Checked Then
            iCommPort = 2
            RadioButton2.Checked = True
            Panel2.Enabled = True
            Label1.Text = "Messgerät mit dem PC verbinden, nicht einschalten und per Mausklick auswählen!"
            If intPortwechsel > 1 And TabPage1.Focus Then
                COM_verbinden()
            End If
        ElseIf RadioButton3.Checked Then
            iCommPort = 3
            RadioButton3.Checked = True
            Panel2.Enabled = True
            Label1.Text = "Messgerät mit dem PC verbinden, nicht einschalten und per Mausklick auswählen!"
            If intPortwechsel > 1 And TabPage1.Focus Then
                COM_verbinden()
            End If
        ElseIf RadioButton4.Checked Then
            iCommPort = 4
            RadioButton4.Checked = True
            Panel2.Enabled = True
            Label1.Text = "Messgerät mit dem PC verbinden, nicht einschalten und per Mausklick auswählen!"
            If intPortwechsel > 1 And TabPage1.Focus Then
                COM_verbinden()
            End If
        ElseIf RadioButton5.Checked Then
            iCommPort = 5
            RadioButton5.Checked = True
            Panel2.Enabled = True
            Label1.Text = "Messgerät mit dem PC verbinden, nicht einschalten und per Mausklick auswählen!"
            If intPortwechsel > 1 And TabPage1.Focus Then
                COM_verbinden()
            End If
        ElseIf RadioButton6.Checked Then
            iCommPort = 6
            RadioButton6.Checked = True
            Panel2.Enabled = True
            Label1.Text = "Messgerät mit dem PC verbinden, nicht einschalten und per Mausklick auswählen!"
            If intPortwechsel > 1 And TabPage1.Focus Then
                COM_verbinden()
            End If
        ElseIf RadioButton7.Checked Then
            iCommPort = 7
            RadioButton7.Checked = True
            Panel2.Enabled = True
            Label1.Text = "Messgerät mit dem PC verbinden, nicht einschalten und per Mausklick auswählen!"
            If intPortwechsel > 1 And TabPage1.Focus Then
                COM_verbinden()
            End If
        ElseIf RadioButton8.Checked Then
            iCommPort = 8
            RadioButton8.Checked = True
            Panel2.Enabled = True
            Label1.Text = "Messgerät mit dem PC verbinden, nicht einschalten und per Mausklick auswählen!"
            If intPortwechsel > 1 And TabPage1.Focus Then
                COM_verbinden()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Closing the form calls com_trennen whatever page is shown and whether or not an import is
    ''' running.
    ''' </summary>
    Private Sub BZ_IMPORT_Closed(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles Me.Closed
        'Beim verlassen sauberen Tisch machen!
        com_trennen()
    End Sub
    ''' <summary>
    ''' Focus returns True only when the control can take input focus, and a tab page that is not
    ''' shown cannot, so the ElseIf chain in practice stops at the page just selected. Only the
    ''' first page connects. Every other page switches off tmrReadCommPort, so port reading started
    ''' from the first page stops when the user leaves it.
    ''' </summary>
    Private Sub TabControl1_selectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        'Wenn der Tabreiter umgestellt wird dann beendet das hier noch mal den Datenempfang
        If TabPage1.Focus Then
            ' On the first page the progress bar maximum is 960, not the 250 or 400 the FreeStyle
            ' buttons set.
            Label1.Text = "Messgerät mit dem PC verbinden, COM-Port auswählen, einschalten und ca. 20 Sekunden warten!"
            ProgressBar1.Maximum = 960
            ' Refresh repaints the page and the short Sleep yields the thread before
            ' COM_verbinden, so the new label is drawn before the connection attempt blocks the
            ' UI.
            TabPage1.Refresh()
            Threading.Thread.Sleep(1)
            COM_verbinden()
        ElseIf TabPage2.Focus Then
            tmrReadCommPort.Enabled = False
            Label1.Text = "Messgerät nur mit dem PC verbinden und dann per Mausklick auswählen!"
        ElseIf TabPage3.Focus Then
            tmrReadCommPort.Enabled = False
            Label1.Text = "Messgerät nur mit dem PC verbinden und dann per Mausklick auswählen!"
        ElseIf TabPage11.Focus Then
            tmrReadCommPort.Enabled = False
            Label1.Text = "Messgerät nur mit dem PC verbinden und dann per Mausklick auswählen!"
        ElseIf TabPage5.Focus Then
            tmrReadCommPort.Enabled = False
            Label1.Text = "Messgerät nur mit dem PC verbinden und dann per Mausklick auswählen!"
        ElseIf TabPage7.Focus Then
            tmrReadCommPort.Enabled = False
            Label1.Text = "Messgerät mit dem PC verbinden, PC Modus aktivieren und per Mausklick auswählen!"
        ElseIf TabPage8.Focus Then
            tmrReadCommPort.Enabled = False
            Label1.Text = "Messgerät nur mit dem PC verbinden und dann per Mausklick auswählen!"
        ElseIf TabPage9.Focus Then
            tmrReadCommPort.Enabled = False
            Label1.Text = "Im Moment leider kein direkter Datenimport möglich!"
        ElseIf TabPage10.Focus Then
            tmrReadCommPort.Enabled = False
            Label1.Text = "Messgerät mit dem USB-Port verbinden, ca. 10 Sekunden warten und dann auswählen!"
        End If
        ' Runs after the chain and can overwrite the label it set. TabPage10.Focus is asked a
        ' second time here and is True only when that page is shown, so TabPage10 keeps its own
        ' text even when comports is False.
        If comports = False And TabPage10.Focus = False Then
            Label1.Text = "Kein Datenimport im Moment möglich!"
        End If
    End Sub
    ''' <summary>
    ''' Starts an import from a FreeStyle mini. The five import buttons share one sequence: refuse
    ''' when no port button is checked; clear strTempWerte; lock the tabs, panels and several
    ''' buttons; set meter name, baud rate 19200 and progress maximum; connect; send the command;
    ''' and start Timer1. The meter name chosen here is what Datenformatieren_freestyle_mini later
    ''' branches on.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button4.Click
        ' Die PC-Daten aus dem FreeStyle mini werden importiert
        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False And RadioButton4.Checked = False And RadioButton5.Checked = False And RadioButton6.Checked = False And RadioButton7.Checked = False And RadioButton8.Checked = False Then
            MessageBox.Show("Kein gültigen Anschluss ausgewählt, bitte wählen Sie zuerst einen sereiellen Port aus.", "Kein serieller Anschluss ausgewählt", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        Else
            ' Cleared so text from an earlier run is not mixed into the new reply; the formatting
            ' routines read this string.
            strTempWerte = ""
            ' Panel und Buttons sperren
            TabControl1.Enabled = False
            Button4.Enabled = False
            Button7.Enabled = False
            Panel1.Enabled = False
            Panel2.Enabled = False
            Button14.Enabled = False
            ' Werte initialisieren
            strNameBlutzuckergerät = "FreeStyle mini"
            ' Baud is assigned before COM_verbinden runs. The progress maximum of 250 matches the
            ' prozentwert that Datenformatieren_freestyle_mini sets for this meter.
            Baud = 19200
            ProgressBar1.Maximum = 250
            ProgressBar1.Value = 0
            COM_verbinden()
            ' Senden
            Try
                ' The command is the three ASCII letters m, e, m followed by a carriage return. If
                ' the write throws, the Catch below hands the controls back.
                m_CommPort.Write(System.Text.Encoding.ASCII.GetBytes("mem" & vbCr))
                Label1.Text = "Datenimport aus dem " & strNameBlutzuckergerät & " wird in wenigen Sekunden gestartet..."
                Label1.Refresh()
                Cursor.Current = Cursors.WaitCursor
                ' Timer1 is started only after a successful write; the controls locked above stay
                ' locked on this path.
                Timer1.Enabled = True
            Catch ex As Exception
                MessageBox.Show("Unable to write to comm port")
                ' On a failed write the tabs, both panels and the buttons are enabled again so
                ' another port can be chosen. This handler does not close the port.
                TabControl1.Enabled = True : Panel1.Enabled = True : Panel2.Enabled = True
                Button4.Enabled = True
                Button6.Enabled = True
                Button7.Enabled = True
                Button14.Enabled = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same sequence for the FreeStyle Lite, differing only in the meter name and a progress
    ''' maximum of 400. That value matches prozentwert 400, which the formatter sets for both Lite
    ''' models.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button11.Click
        'Die PC-Daten aus dem FreeStyle Lite werden importiert
        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False And RadioButton4.Checked = False And RadioButton5.Checked = False And RadioButton6.Checked = False And RadioButton7.Checked = False And RadioButton8.Checked = False Then
            MessageBox.Show("Kein gültigen Anschluss ausgewählt, bitte wählen Sie zuerst einen sereiellen Port aus.", "Kein serieller Anschluss ausgewählt", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        Else
            strTempWerte = ""
            ' Panel und Buttons sperren
            TabControl1.Enabled = False
            Button4.Enabled = False
            Button7.Enabled = False
            Panel1.Enabled = False
            Panel2.Enabled = False
            Button14.Enabled = False

            ' Werte initialisieren
            strNameBlutzuckergerät = "FreeStyle Lite"
            Baud = 19200
            ProgressBar1.Maximum = 400
            ProgressBar1.Value = 0
            COM_verbinden()
            ' Senden
            Try
                m_CommPort.Write(System.Text.Encoding.ASCII.GetBytes("mem" & vbCr))
                Label1.Text = "Datenimport aus dem " & strNameBlutzuckergerät & " wird in wenigen Sekunden gestartet..."
                Label1.Refresh()
                Cursor.Current = Cursors.WaitCursor
                Timer1.Enabled = True
            Catch ex As Exception
                MessageBox.Show("Unable to write to comm port")
                TabControl1.Enabled = True : Panel1.Enabled = True : Panel2.Enabled = True
                Button4.Enabled = True
                Button6.Enabled = True
                Button7.Enabled = True
                Button14.Enabled = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same sequence for the FreeStyle Freedom. Its exact name makes
    ''' Datenformatieren_freestyle_mini drop a fixed 48 characters at the start instead of searching
    ''' for the -P marker.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button10.Click
        'Die PC-Daten aus dem FreeStyle Freedom werden importiert
        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False And RadioButton4.Checked = False And RadioButton5.Checked = False And RadioButton6.Checked = False And RadioButton7.Checked = False And RadioButton8.Checked = False Then
            MessageBox.Show("Kein gültigen Anschluss ausgewählt, bitte wählen Sie zuerst einen sereiellen Port aus.", "Kein serieller Anschluss ausgewählt", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        Else
            strTempWerte = ""
            ' Panel und Buttons sperren
            TabControl1.Enabled = False
            Button4.Enabled = False
            Button7.Enabled = False
            Panel1.Enabled = False
            Panel2.Enabled = False
            Button14.Enabled = False
            ' Werte initialisieren
            strNameBlutzuckergerät = "FreeStyle Freedom"
            Baud = 19200
            ProgressBar1.Maximum = 250
            ProgressBar1.Value = 0
            COM_verbinden()
            ' Senden
            Try
                m_CommPort.Write(System.Text.Encoding.ASCII.GetBytes("mem" & vbCr))
                Label1.Text = "Datenimport aus dem " & strNameBlutzuckergerät & " wird in wenigen Sekunden gestartet..."
                Label1.Refresh()
                Cursor.Current = Cursors.WaitCursor
                Timer1.Enabled = True
            Catch ex As Exception
                ' Unlike the mini, Lite and Freedom Lite handlers, this one closes the port on a
                ' failed write when it is open.
                If m_CommPort.IsOpen() Then
                    m_CommPort.Close()
                End If
                MessageBox.Show("Unable to write to comm port")
                TabControl1.Enabled = True : Panel1.Enabled = True : Panel2.Enabled = True
                Button4.Enabled = True
                Button6.Enabled = True
                Button7.Enabled = True
                Button14.Enabled = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' FreeStyle Freedom Lite: same sequence with progress maximum 400. Its name falls into the -P
    ''' search branch of the formatter, not the fixed 48-character branch used for the plain
    ''' Freedom.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button12.Click

        ' Die PC-Daten aus dem FreeStyle Freedom Lite werden importiert
        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False And RadioButton4.Checked = False And RadioButton5.Checked = False And RadioButton6.Checked = False And RadioButton7.Checked = False And RadioButton8.Checked = False Then
            MessageBox.Show("Kein gültigen Anschluss ausgewählt, bitte wählen Sie zuerst einen sereiellen Port aus.", "Kein serieller Anschluss ausgewählt", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        Else
            strTempWerte = ""
            ' Panel und Buttons sperren
            TabControl1.Enabled = False
            Button4.Enabled = False
            Button7.Enabled = False
            Panel1.Enabled = False
            Panel2.Enabled = False
            Button14.Enabled = False
            ' Werte initialisieren
            strNameBlutzuckergerät = "FreeStyle Freedom Lite"
            Baud = 19200
            ProgressBar1.Maximum = 400
            ProgressBar1.Value = 0
            COM_verbinden()
            ' Senden
            Try
                m_CommPort.Write(System.Text.Encoding.ASCII.GetBytes("mem" & vbCr))
                Label1.Text = "Datenimport aus dem " & strNameBlutzuckergerät & " wird in wenigen Sekunden gestartet..."
                Label1.Refresh()
                Cursor.Current = Cursors.WaitCursor
                Timer1.Enabled = True
            Catch ex As Exception
                MessageBox.Show("Unable to write to comm port")
                TabControl1.Enabled = True : Panel1.Enabled = True : Panel2.Enabled = True
                Button4.Enabled = True
                Button6.Enabled = True
                Button7.Enabled = True
                Button14.Enabled = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' FreeStyle classic: same sequence with progress maximum 250, and like the Freedom handler it
    ''' closes an open port when the write fails.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button7.Click
        'Die PC-Daten aus dem FreeStyle classic werden importiert
        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False And RadioButton4.Checked = False And RadioButton5.Checked = False And RadioButton6.Checked = False And RadioButton7.Checked = False And RadioButton8.Checked = False Then
            MessageBox.Show("Kein gültigen Anschluss ausgewählt, bitte wählen Sie zuerst einen sereiellen Port aus.", "Kein serieller Anschluss ausgewählt", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        Else
            strTempWerte = ""
            ' Panel und Buttons sperren
            TabControl1.Enabled = False
            Button4.Enabled = False
            Button7.Enabled = False
            Panel1.Enabled = False
            Panel2.Enabled = False
            Button14.Enabled = False
            ' Werte initialisieren
            strNameBlutzuckergerät = "FreeStyle classic"
            Baud = 19200
            ProgressBar1.Maximum = 250
            ProgressBar1.Value = 0
            COM_verbinden()
            ' Senden
            Try
                m_CommPort.Write(System.Text.Encoding.ASCII.GetBytes("mem" & vbCr))
                Label1.Text = "Datenimport aus dem " & strNameBlutzuckergerät & " wird in wenigen Sekunden gestartet..."
                Label1.Refresh()
                Cursor.Current = Cursors.WaitCursor
                Timer1.Enabled = True
            Catch ex As Exception
                If m_CommPort.IsOpen() Then
                    m_CommPort.Close()
                End If
                MessageBox.Show("Unable to write to comm port")
                TabControl1.Enabled = True : Panel1.Enabled = True : Panel2.Enabled = True
                Button4.Enabled = True
                Button6.Enabled = True
                Button7.Enabled = True
                Button14.Enabled = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Parses the reply collected in strTempWerte for all FreeStyle models. Fewer than five
    ''' characters counts as no reply. Otherwise the header is cut, a three-digit reading count is
    ''' read, and the rest is cleaned into space-separated tokens. Each reading takes six tokens, of
    ''' which five are kept. Results go to the End arrays and strTempWerte_Final before the database
    ''' step starts. Any parsing failure, such as too few tokens or a date CDate cannot read, ends
    ''' in the Catch.
    ''' </summary>
    Sub Datenformatieren_freestyle_mini()
        ' Die gesendeten Daten werden formatiert
        If strTempWerte.Length < 5 Then
            ' Falls nichts empfangen wurde dann wird hier abgebrochen
            Timer1.Enabled = False
            ' The early exit stops Timer1, shows the failure in the label, empties the progress
            ' bar and re-enables only Button14.
            MessageBox.Show("Es konnten keine Daten empfangen werden, wiederholen Sie bitte den Vorgang und überprüfen Sie gegebenenfalls, ob das Messgerät richtig an Ihren Computer angeschlossen ist bzw. der PC Modus noch aktiv ist in Ihrem Messgerät.", "Fehler beim Datenimport", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Label1.Text = "Es ist ein Fehler aufgetreten beim Datenimport!"
            ProgressBar1.Value = 0
            Button14.Enabled = True
            Exit Sub

        End If

        Dim strTempWerte_temp As String
        Dim strDatum As String
        Dim startIndex As Integer
        Dim splitted() As String
        Dim strTempCatch As String
        Dim Treffer As Integer
        Dim Que_Monat() As String
        Dim Que_BZWert() As String
        Dim Que_Tag() As String
        Dim Que_Jahr() As String
        Dim Que_Uhrzeit() As String
        Dim BzZahl As Integer
        Dim intWert As Integer
        Dim intIndex As Integer

        ' Timer1 is stopped before parsing starts, on this path as on the early exit.
        Try
            Timer1.Enabled = False
            Label1.Text = "Daten aus dem Messgerät " & strNameBlutzuckergerät & " werden jetzt formatiert..."
            Cursor.Current = Cursors.WaitCursor

            ' Alle PC-Daten trennen und im Stringarray 'splitted' speichern
            startIndex = strTempWerte.IndexOf("-P") ' Erstes Auftreten von "-P" heraus finden
            ' The Freedom reply is cut at a fixed 48 characters. Every other model is cut 27
            ' characters past the first -P; if -P is missing, startIndex is -1 and 26 characters
            ' go. The next three characters are the reading count, converted to Integer
            ' implicitly, so 023 gives 23. The first six characters are then dropped, and 11
            ' characters starting 8 before the first END are removed. Without END that start index
            ' is -9, and Remove throws into the Catch.
            If strNameBlutzuckergerät = "FreeStyle Freedom" Then
                ' Den Anfang des gesendeten 'String' entfernen
                strTempWerte_temp = strTempWerte.Remove(0, 48)
            Else
                ' Den Anfang des gesendeten 'String' bis nach "-P" entfernen
                strTempWerte_temp = strTempWerte.Remove(0, startIndex + 27)
            End If
            ' Anzahl der Messwerte herausfinden
            BzZahl = strTempWerte_temp.Remove(3, (strTempWerte_temp.Length - 3))
            ' Die ersten 6 Zeichen entfernen
            strTempWerte_temp = strTempWerte_temp.Remove(0, 6)
            ' 8 Zeichen vor dem ersten Auftreten von 'END' beginnend 11 Zeichen löschen
            strTempWerte_temp = strTempWerte_temp.Remove(strTempWerte_temp.IndexOf("END") - 8, 11)
            ' Doppelte Leerzeichen entfernen
            strTempWerte_temp = strTempWerte_temp.Replace("  ", " ")
            ' Diverse Zeichen entfernen
            strTempWerte_temp = strTempWerte_temp.Replace("0x00", "")
            ' The four-character texts 0x00 and 0x01 are removed as literal text, not as control
            ' bytes.
            strTempWerte_temp = strTempWerte_temp.Replace("0x01", "")
            ' Text 'HI/LO' in 000 Ersetzen
            strTempWerte_temp = strTempWerte_temp.Replace("HI", "000")
            ' HI and LO readings are stored as 000. Each Replace of two spaces by one halves a run
            ' of spaces, so two passes reduce runs of up to four to one. A longer run would leave
            ' an empty token after Split and shift the six-token grouping.
            strTempWerte_temp = strTempWerte_temp.Replace("LO", "000")
            ' Doppelte Leerzeichen entfernen
            strTempWerte_temp = strTempWerte_temp.Replace("  ", " ")
            ' Start und Ende weg schneiden
            strTempWerte_temp = strTempWerte_temp.Trim

            ' These work arrays have upper bound BzZahl, one slot more than the loop below fills.
            ReDim Que_BZWert(BzZahl)
            ReDim Que_Tag(BzZahl)
            ReDim Que_Monat(BzZahl)
            ReDim Que_Jahr(BzZahl)
            ReDim Que_Uhrzeit(BzZahl)
            ' Splitting der Daten mit Leerzeichen als Trennzeichen
            splitted = strTempWerte_temp.Split(" ")
            ' Treffer is the index of the first token of the current reading. Reading k uses
            ' tokens 6k to 6k+4 and skips token 6k+5; for k = 2 that is tokens 12 to 16, with 17
            ' skipped. Too few tokens raise IndexOutOfRangeException into the Catch.
            Treffer = 0
            For intWert = 0 To BzZahl - 1
                Que_BZWert(intWert) = splitted(Treffer).Trim
                Que_Monat(intWert) = splitted(Treffer + 1).Trim
                Que_Tag(intWert) = splitted(Treffer + 2).Trim
                Que_Jahr(intWert) = splitted(Treffer + 3).Trim
                Que_Uhrzeit(intWert) = splitted(Treffer + 4).Trim
                Treffer = Treffer + 6
            Next

            'Kompletten Datumstring erzeugen
            strTempCatch = ""
            ' The result arrays have exactly BzZahl elements. With a count of 0 they are
            ' redimensioned to -1, which makes them empty, and the loop does nothing.
            ReDim EndDatum(BzZahl - 1)
            ReDim EndBZWert(BzZahl - 1)
            ReDim EndUhrzeit(BzZahl - 1)
            ReDim EndTemperatur(BzZahl - 1)
            For intIndex = 0 To BzZahl - 1
                ' The date is assembled as day.month.year and parsed by CDate under the current
                ' culture, so how the parts are read depends on that culture's date order.
                ' ToShortDateString formats it back in the same culture.
                strDatum = Que_Tag(intIndex) & "." & Que_Monat(intIndex) & "." & Que_Jahr(intIndex)
                ' Each summary line has the form date-time-value. Lines are joined by newlines,
                ' and the Trim below drops the trailing one.
                strTempCatch = strTempCatch & CDate(strDatum).ToShortDateString & "-" & Que_Uhrzeit(intIndex) & "-" & Que_BZWert(intIndex) & vbNewLine
                EndDatum(intIndex) = CDate(strDatum).ToShortDateString
                EndBZWert(intIndex) = Que_BZWert(intIndex)
                ' The fifth token of each reading, held in Que_Uhrzeit, is what ends up in
                ' EndUhrzeit. EndTemperatur stays empty for these meters.
                EndUhrzeit(intIndex) = Que_Uhrzeit(intIndex)
                EndTemperatur(intIndex) = ""
            Next

            strTempWerte_Final = strTempCatch.Trim
            Cursor.Current = Cursors.Default
            ' prozentwert repeats the progress maximum the click handler set: 400 for the two Lite
            ' models, 250 for the others. Durchlauf restarts at 0.
            If strNameBlutzuckergerät = "FreeStyle Freedom Lite" Or strNameBlutzuckergerät = "FreeStyle Lite" Then
                Durchlauf = 0
                prozentwert = 400
            Else
                Durchlauf = 0
                prozentwert = 250
            End If

            ' Datenbank_Durchlauf is the last valid index of the End arrays, so 23 readings give
            ' 22.
            Datenbank_Durchlauf = BzZahl - 1
            Datenbankverbindung_aufbauen(False)

        Catch ex As Exception
            ' On any failure the cursor is reset and the full exception text is shown. Only
            ' Button14 is re-enabled, and the End arrays may be partly filled.
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.ToString())
            Button14.Enabled = True
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Parses a OneTouch Ultra reply. The count is read from the first line, before its first
    ''' comma. That line is then dropped, and each following line holds date, time and value
    ''' separated by commas. Dates are reordered and times shortened. Results go to the same End
    ''' arrays and database step as the FreeStyle routine, with prozentwert 500.
    ''' </summary>
    Sub Datenformatieren_OneTouch_Ultra()
        'Die seriellen Daten aus dem Messgerät werden formatiert.
        'Je Zeile werden Datum, Uhrzeit und Blutzuckerwert durch Kommas getrennt gesendet.
        Dim BzZahl As Integer
        Dim splittedText As String
        Dim splittedText_final As String()
        Dim Treffer As Integer
        Dim strText As String

        Try

            ' Timer4 is stopped in both branches, so reading ends whether or not enough text
            ' arrived.
            If strTempWerte.Length < 5 Then
                ' Falls nichts empfangen wurde dann wird hier abgebrochen
                Timer4.Enabled = False
                MessageBox.Show("Es konnten keine Daten empfangen werden, wiederholen Sie bitte den Vorgang und überprüfen Sie gegebenenfalls, ob das Messgerät richtig an Ihren Computer angeschlossen ist.", "Fehler beim Datenimport", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Label1.Text = "Es ist ein Fehler aufgetreten beim Datenimport!"
                ProgressBar1.Value = 0
                Button14.Enabled = True
                Exit Sub
            Else
                Timer4.Enabled = False
            End If

            Label1.Text = "Daten aus dem Messgerät " & strNameBlutzuckergerät & " werden jetzt formatiert..."
            'Unnütze Zeichen aus den Daten entfernen und mit der Blutzuckerwertezahl beginnen
            strText = strTempWerte.Replace("P", "")
            ' All letters P and C and all spaces are removed first. A HIGH reading is then stored
            ' as 0, and double quotes and weekday prefixes such as MON, are removed as well.
            strText = strText.Replace(" ", "")
            strText = strText.Replace("C", "")
            strText = strText.Replace("CHIGH", "0")
            strText = strText.Replace("HIGH", "0")
            strText = strText.Replace(Chr(34), "")
            strText = strText.Replace("MON,", "")
            strText = strText.Replace("TUE,", "")
            strText = strText.Replace("WED,", "")
            strText = strText.Replace("THU,", "")
            strText = strText.Replace("FRI,", "")
            strText = strText.Replace("SAT,", "")
            strText = strText.Replace("SUN,", "")
            'Anzahl der Befunde ermitteln Anfang
            Treffer = strText.IndexOf(",")
            ' Remove keeps the characters before the first comma plus the last 3 - Treffer
            ' characters of the text. With the comma at index 3 that is exactly the three
            ' characters in front of it, so 150 gives BzZahl 150. With the comma further right, or
            ' missing, Remove throws into the Catch.
            BzZahl = strText.Remove(Treffer, (strText.Length - 3))
            Label3.Text = CStr(BzZahl)
            ' Slashes in the dates become dots, so the date field can later be split on dots.
            strText = strText.Replace("/", ".")
            'Aufspalten, kompletten Datumstring erzeugen, fertig formieren
            Dim TrennText() As String
            Dim intWert As Integer
            Dim TrennText_Rest() As String
            ' Everything up to and including the first line feed, the count line, is dropped. The
            ' rest becomes one entry per line by way of a # marker. A final # is removed first so
            ' the last line feed does not yield an empty entry.
            splittedText = strText.Remove(0, strText.IndexOf(Chr(10)) + 1)
            splittedText = splittedText.Replace(vbLf, "#")
            If splittedText.EndsWith("#") Then
                splittedText = splittedText.Remove(splittedText.LastIndexOf("#"), 1)
            End If

            splittedText_final = splittedText.Split("#")
            ' The arrays are sized from the count, but the loop below runs over the number of
            ' lines. More lines than BzZahl raise IndexOutOfRangeException into the Catch.
            ReDim EndDatum(BzZahl - 1)
            ReDim EndBZWert(BzZahl - 1)
            ReDim EndUhrzeit(BzZahl - 1)
            ReDim EndTemperatur(BzZahl - 1)
            For intWert = 1 To splittedText_final.Length
                ' Each line is split on commas: field 0 is the date, field 1 the time and field 2
                ' the value.
                TrennText = splittedText_final(intWert - 1).Split(",")
                EndBZWert(intWert - 1) = TrennText(2)
                TrennText_Rest = TrennText(0).Split(".")
                ' The first two date parts swap places and 20 is put before the third, so a.b.c
                ' becomes b.a.20c.
                EndDatum(intWert - 1) = TrennText_Rest(1) & "." & TrennText_Rest(0) & ".20" & TrennText_Rest(2)
                ' Removing three characters from index 5 shortens a time such as 12:34:56 to
                ' 12:34. A time shorter than eight characters makes Remove throw.
                EndUhrzeit(intWert - 1) = TrennText(1).Remove(5, 3)
                EndTemperatur(intWert - 1) = ""
            Next

            Cursor.Current = Cursors.Default
            Durchlauf = 0
            ' prozentwert is 500 here; this routine sets no progress maximum of its own.
            prozentwert = 500
            ' As in the FreeStyle routine, the last array index is stored before
            ' Datenbankverbindung_aufbauen(False) starts the database step.
            Datenbank_Durchlauf = BzZahl - 1
            Datenbankverbindung_aufbauen(False)

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.ToString())
            Button14.Enabled = True
            Exit Sub
        End Try
    End Sub

End Class
