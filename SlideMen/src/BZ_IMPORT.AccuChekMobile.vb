' Imports blood glucose readings from an ACCU-CHEK Mobile meter, attached as a drive, into the
' form's shared End* arrays. The button handler gets a drive root from AccuChek_prüfung, builds
' the Reports folder path from it and passes each Diary*.csv file to Datenimport_AccuChekMobile.
' That method checks the header, parses the rows, sets the unit flag and counters, then calls
' Datenbankverbindung_aufbauen. Each file overwrites the previous file's arrays.
Option Strict Off
Option Explicit On
Imports System.Xml.XPath
Imports System.Data.SqlClient
Imports System.IO

Imports System.IO.Path
Imports System.IO.Directory
Imports System.IO.File
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic


Partial Public Class BZ_IMPORT
Inherits System.Windows.Forms.Form

   Friend WithEvents Button23 As System.Windows.Forms.Button

   ''' <summary>
   ''' Returns the first drive root, other than A:\ and C:\, for which Laufwerksinfo_liefern returns
   ''' True. It returns "Leer" when no drive does, and "Fehler" if anything throws.
   ''' </summary>
   Function AccuChek_prüfung() As String
       Dim str_DrivesProtokolliert As String
       Dim strDrives() As String
       Dim strDriveLetter As String
       Dim str_LaufwerkLeer As String
       Dim intLaufwerk As Integer
       'Logische Laufwerke einlesen'
       Try
           For Each strDriveLetter In Environment.GetLogicalDrives()
               str_DrivesProtokolliert = str_DrivesProtokolliert & strDriveLetter & ";"
           Next

           ' The joined list ends in ";", so Split adds an empty last element. The loop bound
           ' skips it: three drives give four elements, and indices 0 to 2 are visited.
           strDrives = str_DrivesProtokolliert.Split(";")

           For intLaufwerk = 1 To strDrives.Length - 1

               'Laufwerke A, C überspringen'
               If strDrives(intLaufwerk - 1) <> "A:\" And strDrives(intLaufwerk - 1) <> "C:\" Then
                   ' Remove(2, 1) drops the backslash, so "E:\" is passed as "E:".
                   If (Laufwerksinfo_liefern(strDrives(intLaufwerk - 1).Remove((2), 1))) Then
                       str_LaufwerkLeer = strDrives(intLaufwerk - 1)
                       Exit For
                   Else
                       Call System.Threading.Thread.Sleep(1)
                   End If
               End If

           Next

           If str_LaufwerkLeer <> "" Then
               AccuChek_prüfung = str_LaufwerkLeer
           Else
               AccuChek_prüfung = "Leer"
           End If

       Catch ex As Exception
           AccuChek_prüfung = "Fehler"
       End Try
   End Function

Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click

	
	Dim strAccuCheck_Mobile As String
	
	' A drive of "E:\" gives "E:\ACCU-CHEK Mobile\Reports". "Leer" or "Fehler" is prefixed the
	' same way.
	strAccuCheck_Mobile = AccuChek_prüfung & "ACCU-CHEK Mobile\Reports" 'Quellverzeichnis festlegen
	
	If System.IO.Directory.Exists(strAccuCheck_Mobile) Then
           Dim myDir As New System.IO.DirectoryInfo(strAccuCheck_Mobile)
           Dim myFiles As System.IO.FileInfo()
           myFiles = myDir.GetFiles()
           Dim myFile As System.IO.FileInfo
           For Each myFile In myFiles
               If myFile.Name.StartsWith("Diary") And myFile.Name.EndsWith(".csv") Then
                   Datenimport_AccuChekMobile(strAccuCheck_Mobile & "\" & myFile.Name)
               End If
           Next

       Else
           MessageBox.Show("Leider konnte das Messgerät ACCU-CHEK Mobile nicht gefunden werden. Bitte überprüfen Sie die Verbindung zum PC und wiederholen Sie den Importvorgang.", "Datenimport nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
           Exit Sub
       End If
	
End Sub


Sub Datenimport_AccuChekMobile(ByVal strDateiPfad As String)

       strNameBlutzuckergerät = "ACCU-CHEK Mobile"
	Cursor.Current = Cursors.WaitCursor
	strTempWerte = ""
       Call System.Windows.Forms.Application.DoEvents()
	Label1.Text = "Datenimport aus dem " & strNameBlutzuckergerät & " wird in wenigen Sekunden gestartet..."
	Label1.Refresh()
       Cursor.Current = Cursors.WaitCursor
       Call System.Threading.Thread.Sleep(3000)

	Dim sr As New StreamReader(strDateiPfad, System.Text.Encoding.UTF8)
	strTempWerte = sr.ReadToEnd()
	strTempWerte = strTempWerte.Trim
	
	' The exact German header must be present; otherwise the progress bar is reset, the button
	' re-enabled and the file skipped.
	If strTempWerte.IndexOf("Datum;Uhrzeit;Messwert;Einheit;Temperaturwarnung;Außerhalb Zielbereich;Sonstiges;Vor Mahlzeit;Nach Mahlzeit;Kontrolle") = -1 Then
		ProgressBar1.Value = 0
		ProgressBar1.Refresh()
           Call System.Threading.Thread.Sleep(1)
           System.Windows.Forms.MessageBox.Show("Datenimport nicht möglich, bitte wiederholen Sie den Vorgang.", "Datenimport ACCU-CHEK Mobile", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
           Button23.Enabled = True
           sr.Close()
           Exit Sub
       End If

	sr.Close()
	' Cuts everything up to the end of the first "Kontrolle" (nine characters), which drops the
	' header line.
	strTempWerte = strTempWerte.Remove(0, strTempWerte.IndexOf("Kontrolle") + 9)
       ' Deletes every space, also inside fields, so the "X" checks and the "mg/dl" search compare
       ' compact text.
       strTempWerte = strTempWerte.Replace(" ", "")
	strTempWerte = strTempWerte.Trim
	
	' Sets the mmol flag only when "mg/dl" (case-sensitive) appears nowhere in the data.
	If strTempWerte.IndexOf("mg/dl") = - 1 Then
		Masseinheit_mmol = True
	Else
		Masseinheit_mmol = False
	End If
	
	Dim strDatenzeilen() As String
	Dim strDatenfelder() As String
	Dim intTempIndex As Integer
	Dim Datensatz As Integer
	
	' Splitting on CR alone leaves an LF at the start of each following row; the per-row Trim
	' below removes it.
	strDatenzeilen = strTempWerte.Split(Chr(13))
	
	' ReDim without Preserve discards a previous file's values and gives each row one slot.
	ReDim EndDatum(strDatenzeilen.Length - 1)
       ReDim EndBZWert(strDatenzeilen.Length - 1)
       ReDim EndUhrzeit(strDatenzeilen.Length - 1)
       ReDim EndAktivitäten(strDatenzeilen.Length - 1)
       ReDim EndTemperatur(strDatenzeilen.Length - 1)
	
	For Datensatz = 1 To strDatenzeilen.Length
		
           ' Each row needs at least ten fields: 0 date, 1 time, 2 value, 6 to 9 flag columns.
           strDatenfelder = strDatenzeilen(Datensatz - 1).Trim.Split(";")
		
		For intTempIndex = 1 To 10
			
			EndDatum(Datensatz - 1) = strDatenfelder(0).Trim
			
               EndUhrzeit(Datensatz - 1) = strDatenfelder(1).Trim

               ' Control-solution rows (X in field 9) store 0 instead of the measurement.
               If strDatenfelder(9).Trim <> "X" Then
                   EndBZWert(Datensatz - 1) = strDatenfelder(2).Trim
               Else
                   EndBZWert(Datensatz - 1) = 0
               End If

               ' Earlier columns win, so a row with X in fields 7 and 9 gets "Vor der Mahlzeit",
               ' with value 0.
               If strDatenfelder(6).Trim = "X" Then
                   EndAktivitäten(Datensatz - 1) = "Sonstiges"
               ElseIf strDatenfelder(7).Trim = "X" Then
                   EndAktivitäten(Datensatz - 1) = "Vor der Mahlzeit"
               ElseIf strDatenfelder(8).Trim = "X" Then
                   EndAktivitäten(Datensatz - 1) = "Nach der Mahlzeit"
               ElseIf strDatenfelder(9).Trim = "X" Then
                   EndAktivitäten(Datensatz - 1) = "Kontrollösung"
               Else
                   EndAktivitäten(Datensatz - 1) = ""
               End If
		Next
       Next
	
       ProgressBar1.Maximum = strDatenzeilen.Length
	ProgressBar1.Value = 0
       prozentwert = strDatenzeilen.Length
       ' Holds the last array index, e.g. 5 rows give 4.
       Datenbank_Durchlauf = strDatenzeilen.Length - 1

	Cursor.Current = Cursors.WaitCursor
	Datenbankverbindung_aufbauen(False)
	
End Sub


End Class
