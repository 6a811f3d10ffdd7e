' Loads the current user's open appointments that have a reminder value above zero, sorted by
' start date and time, into the shared two-dimensional array Class_Daten.Termine_zum_Überwachen,
' one row per appointment. Afterwards it switches the main form's monitoring timer on or off
' depending on whether any appointments were found. The query runs through the class's shared cmd,
' da and ds members.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Partial Public Class Class_DB_Connection


    '========================================================================
    'ZWECK : Termine zur Terminüberwachung laden
    '
    'DATUM : 01.03.2005
    '========================================================================
    Public Shared Sub Termine_laden()
        Dim SQL As String
        Dim i As Integer

        Try
            Cursor.Current = Cursors.WaitCursor

            'Datensätze in Ds einlesen für Termine
            SQL = "Select ID, Datum_Beginn, Uhrzeit_Beginn, Erinnerung " & _
                  "from Diabetes_Termine_Tabelle " & _
                  "where BenutzerLoginName = ? and Status = '" & "Offen' and Erinnerung > 0 order by Datum_Beginn, Uhrzeit_Beginn"

            cmd = New OleDbCommand(SQL, Form1.Mainform.conn)
            ' OleDb binds parameters by position to the "?" placeholder, so the parameter's name
            ' has no effect; only its order matters.
            cmd.Parameters.AddWithValue("@BenutzerLoginName", Class_Daten.UserName)
            da = New OleDbDataAdapter(cmd)
            ds = New DataSet
            da.Fill(ds)

            'Alte Terminliste löschen
            Array.Clear(Class_Daten.Termine_zum_Überwachen, 0, Class_Daten.Termine_zum_Überwachen.Length)

            ' wenn Datensätze in DB vorhanden dann
            If ds.Tables(0).Rows.Count > 0 Then
                ' ReDim without Preserve replaces the old array. For example, 5 rows give indices
                ' 0 to 4 by columns 0 to 3, holding ID, date, time and reminder.
                ReDim Class_Daten.Termine_zum_Überwachen(ds.Tables(0).Rows.Count - 1, 3)
                For i = 1 To ds.Tables(0).Rows.Count
                    Class_Daten.Termine_zum_Überwachen(i - 1, 0) = ds.Tables(0).Rows(i - 1).Item("ID")
                    Class_Daten.Termine_zum_Überwachen(i - 1, 1) = ds.Tables(0).Rows(i - 1).Item("Datum_Beginn")
                    Class_Daten.Termine_zum_Überwachen(i - 1, 2) = ds.Tables(0).Rows(i - 1).Item("Uhrzeit_Beginn")
                    Class_Daten.Termine_zum_Überwachen(i - 1, 3) = ds.Tables(0).Rows(i - 1).Item("Erinnerung")
                Next

                ' When the setting is not "JA", the timer keeps whatever state it already had.
                If Class_Daten.strTerminüberwachung = "JA" Then Form1.Mainform.TimerTerminüberwachung.Enabled = True
            Else
                ' With no rows, the earlier Array.Clear leaves the array at its old size with
                ' every element empty.
                Form1.Mainform.TimerTerminüberwachung.Enabled = False
            End If

            Cursor.Current = Cursors.Default
        Catch ex As Exception

            MessageBox.Show(ex.ToString)
        End Try

    End Sub
End Class
