Imports ZalbeRen.Smtp

''' <summary>
''' E-Mail-Dialog: Absender, Empfänger und Betreff aus den Einstellungen, der übergebene Text, der
''' SMTP-Server ("Host" oder "Host:Port") und der Benutzer aus den Einstellungen und ein Passwortfeld.
''' "Senden" verschickt die Nachricht über ZalbeRen.Smtp.
''' </summary>
Public Class frmEMail
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal strText As String)
        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        Form1.Dialog_einrichten(Me, Panel1, Button1)
        ' Indices 0, 1 and 2 are sender, recipient and subject, the same slots frmEinstellungen
        ' fills into its e-mail fields.
        txtVon.Text = Class_Daten.EMailAdresseVorgabe(0)
        txtAn.Text = Class_Daten.EMailAdresseVorgabe(1)
        txtBetreff.Text = Class_Daten.EMailAdresseVorgabe(2)
        txtText.Text = strText
        txtSMTP_Host.Text = Class_Daten.SMTP_HostName
        txtSMTP_Benutzer.Text = Class_Daten.SMTP_UserName
    End Sub

    Private Sub btnSenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSenden.Click
        ' Senden runs synchronously on the UI thread, so the wait cursor is shown until it
        ' returns.
        Cursor.Current = Cursors.WaitCursor
        Dim strFehler As String = Senden()
        Cursor.Current = Cursors.Default
        ' An empty string is success; the dialog closes only then, so after an error the user can
        ' correct the fields and send again.
        If strFehler = "" Then
            MessageBox.Show("Die E-Mail wurde gesendet.", "E-Mail versenden", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            MessageBox.Show(strFehler, "E-Mail nicht gesendet", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Sendet die Nachricht (Zeichensatz iso-8859-1 für deutschen Text) an alle durch Komma oder
    ''' Semikolon getrennten Empfänger. Liefert "" bei Erfolg, sonst die Fehlermeldung.
    ''' </summary>
    Public Function Senden() As String
        ' "host:587" splits into the name and "587"; without a colon the array has one element and
        ' the port stays as SmtpConfig sets it.
        Dim Host() As String = txtSMTP_Host.Text.Trim.Split(":"c)
        Try
            ' The password comes only from the dialog's field, not from the settings.
            Dim Konfiguration As New SmtpConfig(Host(0), txtSMTP_Benutzer.Text.Trim, txtPasswort.Text)
            ' A port that is not a number makes CInt throw, and the last Catch turns that into the
            ' general message; anything after a second colon is ignored.
            If Host.Length > 1 Then Konfiguration.Port = CInt(Host(1))
            Dim Empfänger As New ArrayList
            ' RemoveEmptyEntries drops the gaps in "a;;b" or after a trailing separator, and each
            ' address is trimmed; an empty field yields no recipients.
            For Each Adresse As String In txtAn.Text.Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                Empfänger.Add(New Email(Adresse.Trim))
            Next
            Dim Nachricht As New ZalbeRen.Smtp.Message(New Email(txtVon.Text.Trim), Empfänger, txtBetreff.Text, txtText.Text)
            Nachricht.Charset = New MailCharset(ZalbeRen.Smtp.Charset.iso_8859_1)
            Dim Versand As New Smtp
            Versand.Config = Konfiguration
            Versand.Message = Nachricht
            ' A False result from SendMail is a refusal without an exception, so it gets its own
            ' message.
            Return If(Versand.SendMail(), "", "Der SMTP-Server hat die E-Mail nicht angenommen.")
        Catch ex As Exceptions.UnableToConnectException
            Return "Keine Verbindung zum SMTP-Server """ & txtSMTP_Host.Text & """ möglich. Bitte prüfen Sie den Servernamen."
        Catch ex As Exceptions.AuthFailedException
            Return "Die Anmeldung am SMTP-Server ist fehlgeschlagen. Bitte prüfen Sie Benutzername und Passwort."
        Catch ex As Exceptions.MailfromErrorException
            Return "Der SMTP-Server hat die Absenderadresse """ & txtVon.Text & """ abgelehnt."
        Catch ex As Exceptions.RcptErrorException
            Return "Der SMTP-Server hat die Empfängeradresse """ & txtAn.Text & """ abgelehnt."
        Catch ex As Exceptions.DataErrorException
            Return "Der SMTP-Server hat den Inhalt der E-Mail abgelehnt."
        Catch ex As Exceptions.UnableToQuitException
            Return "Die E-Mail wurde übertragen, aber der SMTP-Server hat die Verbindung nicht ordnungsgemäß beendet."
        Catch ex As Exceptions.TimeoutException
            Return "Der SMTP-Server antwortet nicht (Zeitüberschreitung)."
        Catch ex As Exception
            ' Catches everything else, including a bad port number, so Senden reports failures as
            ' text and does not throw.
            Return "Die E-Mail konnte nicht gesendet werden: " & ex.Message
        End Try
    End Function

End Class
