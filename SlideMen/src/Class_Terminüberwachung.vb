''' <summary>
''' Decides which monitored appointments are due for a reminder, and can also play a notification
''' sound. strFälligeIDs_Prüfung walks the shared table Class_Daten.Termine_zum_Überwachen row by
''' row. It reads the ID, date, time and reminder index from the four columns and joins the IDs of
''' due rows into one dash-separated string. For appointments later today it turns the reminder
''' index into minutes through Minuten_Erinnerung, and for later days into days through
''' Tage_Erinnerung.
''' </summary>
Public Class Class_Terminüberwachung

    Public Shared Sub Sound_abspielen()

        ' If the file is missing, nothing is played and no error is raised.
        If IO.File.Exists("c:\windows\media\notify.wav") Then
            ' Play returns without waiting for playback.
            Dim Klang As New Media.SoundPlayer("c:\windows\media\notify.wav")
            Klang.Play()
        End If

    End Sub

    Public Shared strZeitwert() As String = {"0", "5", "10", "30", "60", "120", "240", "480", "1", "2", "3", "4", "5", "6", "7", "14", "21", "28", "56", "84", "112", "140", "168"}
    'welche termine haben wir unterschreten?
    Public Shared Function strFälligeIDs_Prüfung() As String
        Dim value As String

        Try
            ' Set inside Try so the Catch path returns the IDs gathered before a failure, or an
            ' empty string if there were none. A result looks like "3-7-", with a dash after each
            ' ID.
            value = ""

            ' The row count assumes four columns per row. The four passes test separate cases
            ' (earlier day, today already passed, today still ahead, later day), so each row adds
            ' its ID at most once.
            For Y As Integer = 1 To Class_Daten.Termine_zum_Überwachen.LongLength / 4

                ' Passing Now through ToShortDateString and back strips the time of day, so only
                ' calendar dates are compared.
                If CType(Class_Daten.Termine_zum_Überwachen(Y - 1, 1), Date) < CType(Date.Now.ToShortDateString, Date) Then
                    value += Class_Daten.Termine_zum_Überwachen(Y - 1, 0) & "-"
                End If

            Next
            For Y As Integer = 1 To Class_Daten.Termine_zum_Überwachen.LongLength / 4

                If CType(Class_Daten.Termine_zum_Überwachen(Y - 1, 1), Date) = CType(Date.Now.ToShortDateString, Date) And Class_Daten.Termine_zum_Überwachen(Y - 1, 2) <= Date.Now.ToShortTimeString Then
                    value += Class_Daten.Termine_zum_Überwachen(Y - 1, 0) & "-"
                End If

            Next
            For Y As Integer = 1 To Class_Daten.Termine_zum_Überwachen.LongLength / 4


                If CType(Class_Daten.Termine_zum_Überwachen(Y - 1, 1), Date) = CType(Date.Now.ToShortDateString, Date) And Class_Daten.Termine_zum_Überwachen(Y - 1, 2) > Date.Now.ToShortTimeString Then

                    Dim Zeit_Now As Date = CType(Date.Now.ToShortTimeString, Date)
                    Dim Zeit_Termin As Date = CType(Class_Daten.Termine_zum_Überwachen(Y - 1, 2), Date)
                    ' Both times come from short time strings, so the difference is in whole
                    ' minutes and is at least one minute here.
                    Dim diffTimeSpan As TimeSpan = Zeit_Termin.Subtract(Zeit_Now)

                    If diffTimeSpan.Hours = 0 Then
                        If diffTimeSpan.Minutes <= Minuten_Erinnerung(Class_Daten.Termine_zum_Überwachen(Y - 1, 3)) Then
                            value += Class_Daten.Termine_zum_Überwachen(Y - 1, 0) & "-"
                        End If
                    Else
                        ' Example: an appointment at 14:45 with the time now 13:20 gives 1 h 25
                        ' min, which is 85 minutes. Index 5 allows 120, so the ID is added. A day
                        ' index (8 or higher) gives 0 minutes and never matches here.
                        If ((diffTimeSpan.Hours * 60) + diffTimeSpan.Minutes) <= Minuten_Erinnerung(Class_Daten.Termine_zum_Überwachen(Y - 1, 3)) Then
                            value += Class_Daten.Termine_zum_Überwachen(Y - 1, 0) & "-"
                        End If
                    End If
                End If
            Next
            For Y As Integer = 1 To Class_Daten.Termine_zum_Überwachen.LongLength / 4
                If CType(Class_Daten.Termine_zum_Überwachen(Y - 1, 1), Date) > CType(Date.Now.ToShortDateString, Date) Then

                    Dim Datum_Now As Date = CType(Date.Now.ToShortDateString, Date)
                    Dim Datum_Termin As Date = CType(Class_Daten.Termine_zum_Überwachen(Y - 1, 1), Date)
                    Dim diffTimeSpan As TimeSpan = Datum_Termin.Subtract(Datum_Now)

                    ' Example: an appointment three days ahead with index 10 allows 3 days, so it
                    ' is added. Minute indices give 0 days, which a later date never meets.
                    If diffTimeSpan.Days <= Tage_Erinnerung(Class_Daten.Termine_zum_Überwachen(Y - 1, 3)) Then
                        value += Class_Daten.Termine_zum_Überwachen(Y - 1, 0) & "-"
                    End If
                End If
            Next
        Catch ex As Exception
            ' The error is shown and not rethrown, so the loops stop at the failing row.
            MessageBox.Show(ex.ToString)
        End Try
        Return value

    End Function

    Public Shared Function Minuten_Erinnerung(ByVal indexwert As Integer) As Integer
        Dim zahl As Integer

        ' Any index outside 1 to 7 leaves zahl at 0.
        Select Case indexwert
            Case 1 : zahl = 5
            Case 2 : zahl = 10
            Case 3 : zahl = 30
            Case 4 : zahl = 60
            Case 5 : zahl = 120
            Case 6 : zahl = 240
            Case 7 : zahl = 480
        End Select

        Return zahl
    End Function
    Public Shared Function Tage_Erinnerung(ByVal indexwert As Integer) As Integer
        Dim zahl As Integer

        ' Any index outside 8 to 22 leaves zahl at 0.
        Select Case indexwert
            Case 8 : zahl = 1
            Case 9 : zahl = 2
            Case 10 : zahl = 3
            Case 11 : zahl = 4
            Case 12 : zahl = 5
            Case 13 : zahl = 6
            Case 14 : zahl = 7
            Case 15 : zahl = 14
            Case 16 : zahl = 21
            Case 17 : zahl = 30
            Case 18 : zahl = 60
            Case 19 : zahl = 90
            Case 20 : zahl = 120
            Case 21 : zahl = 150
            Case 22 : zahl = 180
        End Select

        Return zahl

    End Function
End Class
