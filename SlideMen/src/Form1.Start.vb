Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Start"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The database file is expected next to the executable.
        Programm_vorbereiten(Application.StartupPath & "\Diabetes.mdb")

        ' Ohne Benutzer oder bei Abbruch der Anmeldung endet das Programm.
        If Not Benutzer_anmelden() Then
            Me.Close()
            Exit Sub
        End If
        Benutzer_laden()
    End Sub

    ''' <summary>Verbindung zur Datenbank, Labels der Übersicht, Handler und Zeitfenster.</summary>
    Public Sub Programm_vorbereiten(ByVal strDatenbank As String)
        ' conn is only created here, not opened; each later query opens it on demand.
        Mainform = Me
        Class_Daten.strOSInstallationsPfad = Application.StartupPath
        conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDatenbank)

        ' Werte_übergeben later reads lbl_Persönliche_Werte, lbl_Laborwerte_Werte and
        ' lbl_Durchschnittswerte_Information from Class_Labels_erstellen, so these labels are
        ' created before any data is loaded.
        Class_Labels_erstellen.Labels_erstellen_persönliche_Daten()
        Class_Labels_erstellen.Labels_erstellen_Medikamenten_Daten()
        Class_Labels_erstellen.Labels_erstellen_Laborwerte_Daten()
        Class_Labels_erstellen.Labels_erstellen_BZ_Durchschnittswerte_Daten()
        Class_Labels_erstellen.Labels_erstellen_BZ_Durchschnittswerte_Erklärung()
        Class_Labels_erstellen.Werte_Labels_erstellen_persönliche_Daten()
        Class_Labels_erstellen.Werte_Labels_erstellen_Laborwerte_Daten()
        Class_Labels_erstellen.Werte_Labels_erstellen_Medikamenten_Daten()
        Class_Labels_erstellen.Werte_Labels_erstellen_Korrekturwerte_Daten()
        Class_Labels_erstellen.Werte_Labels_erstellen_BZ_Durchschnittswerte_Daten()

        AddHandler TabControl2.SelectedIndexChanged, AddressOf TabControl2_SelectedIndexChanged
        ' The time window starts as the whole day, from 00:00 to 23:59.
        strUhrzeit_von = "00:00"
        strUhrzeit_bis = "23:59"
        ' TabPageWert counts from 1, so the first page of TabControl1 gives 1. The profile loaders
        ' in Diagramme_aktualisieren check this value.
        Class_Daten.TabPageWert = TabControl1.SelectedIndex + 1
        Halbjahre_eintragen()
    End Sub

    ''' <summary>
    ''' Liest alle Benutzer (Name und Passwort-Hash) und legt die Namen in Kleinschreibung in arrBenutzer ab.
    ''' </summary>
    Public Function Benutzer_einlesen() As DataTable
        ' Names are lower-cased in arrBenutzer so comparisons against it ignore case. The returned
        ' table keeps the original spelling and the password hashes for the login dialog.
        Dim dtBenutzer As DataTable = Tabelle_lesen("Select BenutzerLoginName, Benutzerpasswort from Diabetes_Persoenliche_Daten_Tabelle order by BenutzerLoginName")
        Dim Namen As New List(Of String)
        For Each Zeile As DataRow In dtBenutzer.Rows
            Namen.Add(CStr(Zeile("BenutzerLoginName")).ToLower)
        Next
        Class_Daten.arrBenutzer = Namen.ToArray
        Return dtBenutzer
    End Function

    ''' <summary>
    ''' Ohne Benutzer legt frmNeuerBenutzer den ersten an, sonst fragt der Anmeldedialog nach Benutzer
    ''' und Passwort. False bei Abbruch; der bisher angemeldete Benutzer bleibt dann erhalten.
    ''' </summary>
    Public Function Benutzer_anmelden() As Boolean
        ' The user list is read again on every call, so users added or removed since the last call
        ' are taken into account.
        Dim dtBenutzer As DataTable = Benutzer_einlesen()
        If dtBenutzer.Rows.Count = 0 Then
            Return Neuen_Benutzer_anlegen()
        End If
        Using Anmeldung As New frmBenutzer_wechseln(dtBenutzer)
            ' Only DialogResult.OK counts as a login; closing the dialog any other way returns
            ' False.
            Return Anmeldung.ShowDialog() = Windows.Forms.DialogResult.OK
        End Using
    End Function

    ''' <summary>Zeigt frmNeuerBenutzer; True, wenn ein Benutzer gespeichert wurde (er ist dann angemeldet).</summary>
    Public Function Neuen_Benutzer_anlegen() As Boolean
        Dim strBisher As String = Class_Daten.UserName
        ' UserName is cleared so that frmNeuerBenutzer signals success by setting it. If it is
        ' still Nothing after the dialog, the previous user is restored and False is returned.
        Class_Daten.UserName = Nothing
        Using NeuerBenutzer As New frmNeuerBenutzer
            NeuerBenutzer.ShowDialog()
        End Using
        If Class_Daten.UserName Is Nothing Then
            Class_Daten.UserName = strBisher
            Return False
        End If
        Return True
    End Function

    ''' <summary>Lädt die Daten des angemeldeten Benutzers und zeigt seine Startleiste.</summary>
    Public Sub Benutzer_laden()
        ' Settings load before the data and before the start page is chosen. intStartButtonLeiste
        ' is used as the index of the TabControl2 page to show.
        Class_DB_Connection.Einstellungen_laden()
        Diagramme_aktualisieren()
        TabControl2.SelectedIndex = Class_Daten.intStartButtonLeiste
        Newsticker_gestartet = True
        TimNewsticker.Enabled = True
        ' With fade-in enabled, the window starts fully transparent and TimerStartFrame brings it
        ' back to full opacity.
        If Class_Daten.IntEinblendfunktion = 1 Then
            Me.Opacity = 0
            TimerStartFrame.Enabled = True
        End If
    End Sub

    Private Sub TimerStartFrame_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerStartFrame.Tick
        If Me.Opacity < 1 Then
            ' Each tick adds 0.1, so ten ticks take opacity from 0 to 1, and the tick after that
            ' stops the timer; Math.Min keeps the value from going above 1.
            Me.Opacity = Math.Min(1, Me.Opacity + 0.1)
        Else
            TimerStartFrame.Enabled = False
        End If
    End Sub

#End Region

#Region "Hauptfenster"

    ''' <summary>Lädt alle Werte, Laborcharts, das Profil der offenen Seite, Durchschnittswerte und Termine neu.</summary>
    Public Sub Diagramme_aktualisieren()
        Class_DB_Connection.Persoenliche_Daten_laden()
        Class_DB_Connection.Laborwerte_HBA1C_Daten_laden()
        Class_DB_Connection.Laborwerte_Fructosamin_Daten_laden()
        Class_DB_Connection.Laborwerte_Cholesterin_Daten_laden()
        Class_DB_Connection.Laborwerte_Triglyceride_Daten_laden()
        Class_DB_Connection.Laborwerte_Kreatinin_Daten_laden()
        Class_DB_Connection.Laborwerte_HDL_LDL_Daten_laden()
        Class_DB_Connection.Gewicht_Datenchart_laden()
        Class_DB_Connection.Blutdruck_Datenchart_laden()
        Class_DB_Connection.Cholesterin_Datenchart_laden()
        Class_DB_Connection.LDL_HDL_Faktor_Datenchart_laden()
        Class_DB_Connection.Triglyceride_Datenchart_laden()
        Class_DB_Connection.Kreatinin_Datenchart_laden()
        Class_DB_Connection.HBA1C_Datenchart_laden()
        Class_DB_Connection.Fructosamin_Datenchart_laden()
        ' Jeder Profillader arbeitet nur, wenn seine Seite offen ist (TabPageWert).
        Class_DB_Connection.Tagesprofil_laden()
        Class_DB_Connection.Wochenprofil_laden()
        Class_DB_Connection.Monatsprofil_laden()
        Class_DB_Connection.Gesamtprofile_laden()
        Class_DB_Connection.Durchschnittswerte()
        Class_DB_Connection.Termine_laden()
        Lauftext_erstellen()
    End Sub

    Public Sub Mainform_ausblenden()
        ' Hiding also stops the ticker timer; Mainform_einblenden shows the form again but does
        ' not re-enable the ticker.
        TimNewsticker.Enabled = False
        Me.Hide()
    End Sub

    Public Sub Mainform_einblenden()
        Me.Show()
        If Class_Daten.IntEinblendfunktion = 1 Then
            Me.Opacity = 0
            TimerStartFrame.Enabled = True
        End If
    End Sub

    ''' <summary>Überträgt die Werte der Übersicht in die Labels von PrintChart neben denselben Überschriften.</summary>
    Public Sub Werte_übergeben()
        ' The three arrays are paired by index with the overview label arrays: 10 personal values,
        ' 9 lab values and 9 averages.
        Dim Persönlich() As Label = {chartprint.Label5, chartprint.Label6, chartprint.Label7, chartprint.lbl_geschlecht, chartprint.Label8, _
                                     chartprint.Label9, chartprint.Label15, chartprint.lbl_gewicht, chartprint.lbl_Körpergröße, chartprint.lbl_body_mass_index}
        ' The two Nothing entries skip lab values 3 and 4, which have no label on PrintChart, and
        ' keep the indices of the remaining entries aligned.
        Dim Labor() As Label = {chartprint.lbl_hba1c, chartprint.lbl_fructosamin, chartprint.lbl_gesamt_cholesterin, Nothing, Nothing, _
                                chartprint.lbl_blutdruck, chartprint.lbl_Triglyceride, chartprint.lbl_Kreatinin, chartprint.lbl_LDL_HDL_Faktor}
        Dim Durchschnitt() As Label = {chartprint.Label10, chartprint.Label11, chartprint.Label12, chartprint.Label13, chartprint.Label16, _
                                       chartprint.Label28, chartprint.Label40, chartprint.Label41, chartprint.Label42}
        For i As Integer = 0 To 9
            Persönlich(i).Text = Class_Labels_erstellen.lbl_Persönliche_Werte(i).Text
        Next
        For i As Integer = 0 To 8
            If Labor(i) IsNot Nothing Then Labor(i).Text = Class_Labels_erstellen.lbl_Laborwerte_Werte(i).Text
            Durchschnitt(i).Text = Class_Labels_erstellen.lbl_Durchschnittswerte_Information(i).Text
        Next
        ' The image object is assigned to the print chart as is, from the main form's
        ' PicBox_Emotions.
        chartprint.PicBox_Emotions.Image = PicBox_Emotions.Image
        chartprint.lblBMI_Erklärung.Text = lblBMI_Erklärung.Text
    End Sub

#End Region

End Class
