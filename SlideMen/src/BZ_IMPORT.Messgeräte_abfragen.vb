Partial Public Class BZ_IMPORT
    Inherits System.Windows.Forms.Form

    Dim strTempWerte_Spezial As String '<---Sammelt beim Abfragen mit Timer6 alle Antworten des Messgeräts
    Dim intTestCountGlucomenGM As Integer
    Dim intVersuchGlucomenGM As Integer

    ''' <summary>
    ''' FreeStyle (alle fünf Modelle): wartet auf die Antwort auf "mem", bis "END" eingegangen ist oder
    ''' 30 Ticks vergangen sind, und gibt sie dann an Datenformatieren_freestyle_mini.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Durchlauf = Durchlauf + 1
        If strTempWerte.IndexOf("END") <> -1 Or Durchlauf >= 30 Then
            Timer1.Enabled = False
            com_trennen()
            Datenformatieren_freestyle_mini()
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button6.Click
        'Die PC-Daten aus dem OneTouch Ultra werden mit dem Befehl "DMP" abgerufen
        Messgerät_abfragen("OneTouch Ultra", 9600, 500, System.Text.Encoding.ASCII.GetBytes("DMP" & vbCr), Timer4)
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        If Antwort_vollständig() Then
            Timer4.Enabled = False
            com_trennen()
            Datenformatieren_OneTouch_Ultra()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button3.Click
        'Die PC-Daten aus dem GlucoCheckPlus werden Datensatz für Datensatz mit ACK abgerufen
        Messgerät_abfragen("GlucoCheckPlus", 9600, 300, New Byte() {&H6}, Timer5)
    End Sub

    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        If Antwort_vollständig() Then
            Timer5.Enabled = False
            com_trennen()
            Datenformatieren_GlucoCheckPlus()
        Else
            Try
                ' &H6 ist ASCII ACK: wie bei Timer2 bestätigt jeder Tick das Empfangene und fordert
                ' den nächsten Datensatz an.
                m_CommPort.Write(New Byte() {&H6})
            Catch ex As Exception
                Timer5.Enabled = False
                Cursor.Current = Cursors.Default
                MessageBox.Show("Unable to write to comm port")
                Button14.Enabled = True
            End Try
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button1.Click, Button2.Click, Button5.Click, Button13.Click, Button16.Click, Button19.Click
        MessageBox.Show("Für das Messgerät " & CType(sender, Button).Text & " ist im Moment leider kein direkter Datenimport möglich!", "Kein direkter Datenimport", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Sperrt Panels und Buttons, öffnet den gewählten COM-Anschluss mit intBaud, sendet die Anfrage
    ''' und startet den Timer, der auf die Antwort wartet.
    ''' </summary>
    Private Sub Messgerät_abfragen(ByVal strName As String, ByVal intBaud As Integer, ByVal intMaximum As Integer, ByVal byteAnfrage As Byte(), ByVal tmrAntwort As System.Windows.Forms.Timer)
        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False And RadioButton4.Checked = False And RadioButton5.Checked = False And RadioButton6.Checked = False And RadioButton7.Checked = False And RadioButton8.Checked = False Then
            MessageBox.Show("Kein gültigen Anschluss ausgewählt, bitte wählen Sie zuerst einen sereiellen Port aus.", "Kein serieller Anschluss ausgewählt", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        strTempWerte = ""
        strTempWerte_Final = ""
        Durchlauf = 0
        ' Panel und Buttons sperren
        TabControl1.Enabled = False
        Panel1.Enabled = False
        Panel2.Enabled = False
        Button14.Enabled = False
        ' Werte initialisieren
        strNameBlutzuckergerät = strName
        Baud = intBaud
        ProgressBar1.Maximum = intMaximum
        ProgressBar1.Value = 0
        COM_verbinden()
        ' Senden
        Try
            m_CommPort.Write(byteAnfrage)
            Label1.Text = "Datenimport aus dem " & strNameBlutzuckergerät & " wird in wenigen Sekunden gestartet..."
            Label1.Refresh()
            Cursor.Current = Cursors.WaitCursor
            tmrAntwort.Enabled = True
        Catch ex As Exception
            MessageBox.Show("Unable to write to comm port")
            TabControl1.Enabled = True : Panel1.Enabled = True : Panel2.Enabled = True
            Button14.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' True, wenn die Antwort seit dem letzten Tick nicht mehr gewachsen ist oder 30 Ticks vergangen
    ''' sind; strTempWerte_Final hält dazu den Stand des letzten Ticks.
    ''' </summary>
    Private Function Antwort_vollständig() As Boolean
        Durchlauf = Durchlauf + 1
        Antwort_vollständig = (strTempWerte.Length > 0 And strTempWerte = strTempWerte_Final) Or Durchlauf >= 30
        strTempWerte_Final = strTempWerte
    End Function

End Class
