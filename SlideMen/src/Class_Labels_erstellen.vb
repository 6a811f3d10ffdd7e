' Builds the Windows Forms labels for four data panels of Form1.Mainform at run time. The panels
' are Panel25 for personal data, Panel28 for medication, Panel16 for lab values and Panel14 for
' blood sugar averages. Caption methods put bold black text in a left column. Value methods put
' empty blue labels in a column to the right and keep them in shared arrays, so their Text can be
' set later by index. Each method walks a running y offset (rand) down from a start value, and the
' x positions and steps are chosen so caption and value rows line up. Form1.Mainform and its
' panels must exist before any method runs. Each call adds a new set of controls.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Public Class Class_Labels_erstellen


    'Deklaration der Labels für die Maske 1
    Public Shared lbl_Datenüberschrift_Maske_1 As Label 'Deklaration der Label für die Maske1


#Region "Labels erstellen und einfügen in die Panels"

    ''' <summary>
    ''' Ten caption rows on Panel25, 24 pixels apart from y = 36. X is passed as the horizontal
    ''' position, rand as the vertical one.
    ''' </summary>
    Public Shared Sub Labels_erstellen_persönliche_Daten()
        'Variable Angabe für das Rand Abstand oben
        Dim X As Integer = 8
        Dim rand As Integer = 36
        For i As Integer = 1 To 10
            lbl_Datenüberschrift_Maske_1 = New Label
            lbl_Datenüberschrift_Maske_1.BackColor = Color.Transparent
            ' Row 10 is the Body-Mass-Index caption. It gets an 11 point font and a 20 pixel
            ' height, matching row 10 of Werte_Labels_erstellen_persönliche_Daten.
            If i = 10 Then
                lbl_Datenüberschrift_Maske_1.Font = New System.Drawing.Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point)
                lbl_Datenüberschrift_Maske_1.Size = New System.Drawing.Size(136, 20)
            Else
                lbl_Datenüberschrift_Maske_1.Font = New System.Drawing.Font("Arial", 9.75, FontStyle.Bold, GraphicsUnit.Point)
                lbl_Datenüberschrift_Maske_1.Size = New System.Drawing.Size(136, 16)
            End If

            ' The location is fixed here, before the Select Case, so any offset added inside the
            ' Select moves only the rows that follow.
            lbl_Datenüberschrift_Maske_1.Location = New System.Drawing.Point(X, rand)
            ' Every caption label, and each explanation label on Panel14, gets this same Name. A
            ' lookup by name on a panel can therefore return several controls.
            lbl_Datenüberschrift_Maske_1.Name = "lbl_Datenüberschrift_Maske_1"
            lbl_Datenüberschrift_Maske_1.TabStop = False
            Select Case i
                Case 1
                    lbl_Datenüberschrift_Maske_1.Text = "Benutzername:"
                Case 2
                    lbl_Datenüberschrift_Maske_1.Text = "Vorname:"
                Case 3
                    lbl_Datenüberschrift_Maske_1.Text = "Nachname:"
                Case 4
                    lbl_Datenüberschrift_Maske_1.Text = "Geschlecht:"
                Case 5
                    lbl_Datenüberschrift_Maske_1.Text = "Diabetes-Typ:"
                Case 6
                    lbl_Datenüberschrift_Maske_1.Text = "Geburtsdatum:"
                Case 7
                    lbl_Datenüberschrift_Maske_1.Text = "Aktuelles Alter:"
                Case 8
                    lbl_Datenüberschrift_Maske_1.Text = "Körpergewicht:"
                Case 9
                    lbl_Datenüberschrift_Maske_1.Text = "Körpergröße:"
                    ' Row 9 is already placed when this runs, so the extra 3 pixels move only row
                    ' 10. The rows sit at 36, 60, …, 228, then 228 + 3 + 24 = 255. The value
                    ' method adds its 3 before placing row 10, which also lands at 255.
                    rand = rand + 3
                Case 10
                    lbl_Datenüberschrift_Maske_1.Text = "Body-Mass-Index:"
            End Select
            rand = rand + 24
            ' Controls.Add runs on each call, so calling the method twice puts a second,
            ' overlapping set of captions on Panel25.
            Form1.Mainform.Panel25.Controls.Add(lbl_Datenüberschrift_Maske_1)
        Next


    End Sub

    ''' <summary>
    ''' Twelve caption rows on Panel28, 20 pixels apart. Rows 1 to 6 name medications, row 7 is a
    ''' red 320 pixel wide heading, and rows 8 to 12 name time ranges for correction factors.
    ''' </summary>
    Public Shared Sub Labels_erstellen_Medikamenten_Daten()
        'Variable Angabe für das Rand Abstand oben
        Dim X As Integer = 8
        Dim rand As Integer = 36
        For i As Integer = 1 To 12
            lbl_Datenüberschrift_Maske_1 = New Label
            lbl_Datenüberschrift_Maske_1.BackColor = Color.Transparent
            lbl_Datenüberschrift_Maske_1.Font = New System.Drawing.Font("Arial", 9.75, FontStyle.Bold, GraphicsUnit.Point)
            ' This is only the default position. Cases 7 and 8 change rand after it has been
            ' applied, so they must assign Location again for their offset to take effect.
            lbl_Datenüberschrift_Maske_1.Location = New System.Drawing.Point(X, rand)
            lbl_Datenüberschrift_Maske_1.Name = "lbl_Datenüberschrift_Maske_1"
            lbl_Datenüberschrift_Maske_1.Size = New System.Drawing.Size(120, 16)
            lbl_Datenüberschrift_Maske_1.TabStop = False
            Select Case i
                Case 1
                    lbl_Datenüberschrift_Maske_1.Text = "Normal-Insulin:"
                Case 2
                    lbl_Datenüberschrift_Maske_1.Text = "Basal-Insulin:"
                Case 3
                    lbl_Datenüberschrift_Maske_1.Text = "Sonstiges Insulin:"
                Case 4
                    lbl_Datenüberschrift_Maske_1.Text = "Tabletten-1:"
                Case 5
                    lbl_Datenüberschrift_Maske_1.Text = "Tabletten-2:"
                Case 6
                    lbl_Datenüberschrift_Maske_1.Text = "Tabletten-3:"
                Case 7
                    ' Row 7 would sit at 36 + 6 × 20 = 156. The extra 3 moves it to 159, and the
                    ' next row starts from 179.
                    rand = rand + 3
                    lbl_Datenüberschrift_Maske_1.Text = "Ihre persönlichen Insulin Korrekturfaktoren"
                    lbl_Datenüberschrift_Maske_1.ForeColor = Color.Red
                    lbl_Datenüberschrift_Maske_1.Size = New System.Drawing.Size(320, 16)
                    lbl_Datenüberschrift_Maske_1.Location = New System.Drawing.Point(X, rand)
                Case 8
                    ' Row 8 starts at 179 and moves to 180. This is the start y of
                    ' Werte_Labels_erstellen_Korrekturwerte_Daten, so rows 8 to 12 (180, 200, …,
                    ' 260) line up with its five value labels.
                    rand = rand + 1
                    lbl_Datenüberschrift_Maske_1.Location = New System.Drawing.Point(X, rand)
                    lbl_Datenüberschrift_Maske_1.Size = New System.Drawing.Size(160, 16)
                    lbl_Datenüberschrift_Maske_1.Text = "07:00 Uhr bis 12:00 Uhr:"
                Case 9
                    ' The time range captions are 160 wide. The correction factor values therefore
                    ' start at X = 168, which is 8 + 160.
                    lbl_Datenüberschrift_Maske_1.Size = New System.Drawing.Size(160, 16)
                    lbl_Datenüberschrift_Maske_1.Text = "12:00 Uhr bis 16:00 Uhr:"
                Case 10
                    lbl_Datenüberschrift_Maske_1.Size = New System.Drawing.Size(160, 16)
                    lbl_Datenüberschrift_Maske_1.Text = "16:00 Uhr bis 20:00 Uhr:"
                Case 11
                    lbl_Datenüberschrift_Maske_1.Size = New System.Drawing.Size(160, 16)
                    lbl_Datenüberschrift_Maske_1.Text = "20:00 Uhr bis 00:00 Uhr:"
                Case 12
                    lbl_Datenüberschrift_Maske_1.Size = New System.Drawing.Size(160, 16)
                    lbl_Datenüberschrift_Maske_1.Text = "00:00 Uhr bis 07:00 Uhr:"
            End Select
            ' The step is 20 here, not 24 as on Panel25. The medication and correction value
            ' labels use the same step to stay aligned.
            rand = rand + 20
            Form1.Mainform.Panel28.Controls.Add(lbl_Datenüberschrift_Maske_1)
        Next


    End Sub

    ''' <summary>
    ''' Nine lab captions on Panel16 at y = 36, 54, …, 180. They are 144 wide, so the value column
    ''' starts at X = 152, which is 8 + 144.
    ''' </summary>
    Public Shared Sub Labels_erstellen_Laborwerte_Daten()
        'Variable Angabe für das Rand Abstand oben
        Dim X As Integer = 8
        Dim rand As Integer = 36
        For i As Integer = 1 To 9
            lbl_Datenüberschrift_Maske_1 = New Label
            lbl_Datenüberschrift_Maske_1.BackColor = Color.Transparent
            lbl_Datenüberschrift_Maske_1.Font = New System.Drawing.Font("Arial", 9.75, FontStyle.Bold, GraphicsUnit.Point)
            lbl_Datenüberschrift_Maske_1.Location = New System.Drawing.Point(X, rand)
            lbl_Datenüberschrift_Maske_1.Name = "lbl_Datenüberschrift_Maske_1"
            lbl_Datenüberschrift_Maske_1.Size = New System.Drawing.Size(144, 16)
            lbl_Datenüberschrift_Maske_1.TabStop = False
            Select Case i
                Case 1
                    lbl_Datenüberschrift_Maske_1.Text = "HbA1c:"
                Case 2
                    lbl_Datenüberschrift_Maske_1.Text = "Fructosamin:"
                Case 3
                    lbl_Datenüberschrift_Maske_1.Text = "Gesamtcholesterin:"
                Case 4
                    lbl_Datenüberschrift_Maske_1.Text = "Eiweiß im Urin:"
                Case 5
                    lbl_Datenüberschrift_Maske_1.Text = "Augenhintergrund:"
                Case 6
                    lbl_Datenüberschrift_Maske_1.Text = "Blutdruck:"
                Case 7
                    lbl_Datenüberschrift_Maske_1.Text = "Triglyceride:"
                Case 8
                    lbl_Datenüberschrift_Maske_1.Text = "Kreatinin:"
                Case 9
                    lbl_Datenüberschrift_Maske_1.Text = "LDL zu HDL Faktor:"
            End Select
            ' An 18 pixel step, matching Werte_Labels_erstellen_Laborwerte_Daten, so each value
            ' sits beside its caption.
            rand = rand + 18
            Form1.Mainform.Panel16.Controls.Add(lbl_Datenüberschrift_Maske_1)
        Next
    End Sub

    ''' <summary>
    ''' The left column of Panel14, which holds three columns: these captions at X = 8, the values
    ''' at X = 152 and the gray explanations at X = 240. All three use rows 36 to 180 in steps of
    ''' 18.
    ''' </summary>
    Public Shared Sub Labels_erstellen_BZ_Durchschnittswerte_Daten()
        'Variable Angabe für das Rand Abstand oben
        Dim X As Integer = 8
        Dim rand As Integer = 36
        For i As Integer = 1 To 9
            lbl_Datenüberschrift_Maske_1 = New Label
            lbl_Datenüberschrift_Maske_1.BackColor = Color.Transparent
            lbl_Datenüberschrift_Maske_1.Font = New System.Drawing.Font("Arial", 9.75, FontStyle.Bold, GraphicsUnit.Point)
            lbl_Datenüberschrift_Maske_1.Location = New System.Drawing.Point(X, rand)
            lbl_Datenüberschrift_Maske_1.Name = "lbl_Datenüberschrift_Maske_1"
            lbl_Datenüberschrift_Maske_1.Size = New System.Drawing.Size(144, 16)
            lbl_Datenüberschrift_Maske_1.TabStop = False
            Select Case i
                Case 1
                    lbl_Datenüberschrift_Maske_1.Text = "Berechneter HbA1c:"
                Case 2
                    lbl_Datenüberschrift_Maske_1.Text = "Wochendurchschnitt:"
                Case 3
                    lbl_Datenüberschrift_Maske_1.Text = "Monatsdurchschnitt:"
                Case 4
                    lbl_Datenüberschrift_Maske_1.Text = "Gesamtdurchschnitt:"
                Case 5
                    lbl_Datenüberschrift_Maske_1.Text = "Zielwert:"
                Case 6
                    lbl_Datenüberschrift_Maske_1.Text = "Blutdruck:"
                Case 7
                    lbl_Datenüberschrift_Maske_1.Text = "Triglyceride:"
                Case 8
                    lbl_Datenüberschrift_Maske_1.Text = "Kreatinin:"
                Case 9
                    lbl_Datenüberschrift_Maske_1.Text = "LDL zu HDL Faktor:"
            End Select
            rand = rand + 18
            Form1.Mainform.Panel14.Controls.Add(lbl_Datenüberschrift_Maske_1)
        Next
    End Sub

    ''' <summary>
    ''' Upper bound 8 gives nine slots, one per row at index i - 1. Adding a row to the loop
    ''' without raising the bound throws IndexOutOfRangeException.
    ''' </summary>
    Public Shared lbl_Durchschnittswerte_Erklärung(8) As Label
    ''' <summary>
    ''' The explanation column starts at X = 240, just past the value column, whose labels end at
    ''' 152 + 80 = 232. Each explanation sits on the same row as the caption with the same index.
    ''' </summary>
    Public Shared Sub Labels_erstellen_BZ_Durchschnittswerte_Erklärung()
        'Variable Angabe für das Rand Abstand oben
        Dim X As Integer = 240
        Dim rand As Integer = 36
        For i As Integer = 1 To 9
            ' The loop counts from 1 to match the Select Case, while the array is zero-based. Row
            ' i is stored at index i − 1.
            lbl_Durchschnittswerte_Erklärung(i - 1) = New Label
            lbl_Durchschnittswerte_Erklärung(i - 1).BackColor = Color.Transparent
            lbl_Durchschnittswerte_Erklärung(i - 1).ForeColor = Color.Gray
            ' A smaller gray 8 point font keeps the explanations visually apart from the blue
            ' values beside them.
            lbl_Durchschnittswerte_Erklärung(i - 1).Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point)
            lbl_Durchschnittswerte_Erklärung(i - 1).Location = New System.Drawing.Point(X, rand)
            lbl_Durchschnittswerte_Erklärung(i - 1).Name = "lbl_Datenüberschrift_Maske_1"
            lbl_Durchschnittswerte_Erklärung(i - 1).Size = New System.Drawing.Size(190, 16)
            lbl_Durchschnittswerte_Erklärung(i - 1).TabStop = False
            Select Case i
                Case 1
                    lbl_Durchschnittswerte_Erklärung(i - 1).Text = "Auf Basis der letzten 90 Tage"
                Case 2
                    lbl_Durchschnittswerte_Erklärung(i - 1).Text = "Auf Basis der letzten 7 Tage"
                Case 3
                    lbl_Durchschnittswerte_Erklärung(i - 1).Text = "Auf Basis der letzten 30 Tage"
                Case 4
                    lbl_Durchschnittswerte_Erklärung(i - 1).Text = "Basis alle vorhandenen Werte"
                Case 5
                    lbl_Durchschnittswerte_Erklärung(i - 1).Text = "Auf Basis der letzten 30 Tage"
                Case 6
                    lbl_Durchschnittswerte_Erklärung(i - 1).Text = "Basis alle vorhandenen Werte"
                Case 7
                    lbl_Durchschnittswerte_Erklärung(i - 1).Text = "Auf Basis der letzten 5 Werte"
                Case 8
                    lbl_Durchschnittswerte_Erklärung(i - 1).Text = "Auf Basis der letzten 5 Werte"
                Case 9
                    lbl_Durchschnittswerte_Erklärung(i - 1).Text = "Auf Basis der letzten 5 Werte"
            End Select
            rand = rand + 18
            ' The labels go into both the array and the panel. Replacing an array element later
            ' does not remove the old label from Panel14.
            Form1.Mainform.Panel14.Controls.Add(lbl_Durchschnittswerte_Erklärung(i - 1))
        Next
    End Sub

    ''' <summary>
    ''' Ten slots with upper bound 9, one per caption row of Panel25. The array holds Nothing until
    ''' this method runs, so reading an element before that throws NullReferenceException.
    ''' </summary>
    Public Shared lbl_Persönliche_Werte(9) As Label
    Public Shared Sub Werte_Labels_erstellen_persönliche_Daten()
        'Variable Angabe für das Rand Abstand oben
        Dim X As Integer = 152
        Dim rand As Integer = 36
        ' Rows match the captions one to one: index 0 holds the Benutzername value and index 9
        ' holds the Body-Mass-Index value.
        For i As Integer = 1 To 10
            lbl_Persönliche_Werte(i - 1) = New Label
            lbl_Persönliche_Werte(i - 1).BackColor = Color.Transparent
            lbl_Persönliche_Werte(i - 1).ForeColor = Color.Blue
            If i = 10 Then
                lbl_Persönliche_Werte(i - 1).Font = New System.Drawing.Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point)
                lbl_Persönliche_Werte(i - 1).Size = New System.Drawing.Size(168, 20)
                ' Unlike the caption method, the 3 pixels are added before the location is set.
                ' Row 10 lands at 36 + 9 × 24 + 3 = 255, the same y as its caption.
                rand = rand + 3
            Else
                lbl_Persönliche_Werte(i - 1).Font = New System.Drawing.Font("Arial", 9.75, FontStyle.Bold, GraphicsUnit.Point)
                lbl_Persönliche_Werte(i - 1).Size = New System.Drawing.Size(168, 16)
            End If
            lbl_Persönliche_Werte(i - 1).Location = New System.Drawing.Point(X, rand)
            lbl_Persönliche_Werte(i - 1).Name = "lbl_Persönliche_Werte"
            lbl_Persönliche_Werte(i - 1).TabStop = False
            ' Starts empty, so the row shows nothing until its Text is assigned through the array.
            lbl_Persönliche_Werte(i - 1).Text = ""
            rand = rand + 24
            Form1.Mainform.Panel25.Controls.Add(lbl_Persönliche_Werte(i - 1))
        Next
    End Sub

    ''' <summary>
    ''' Nine slots (upper bound 8) for the lab values. Index i − 1 sits beside lab caption i at y =
    ''' 36 + 18 × (i − 1).
    ''' </summary>
    Public Shared lbl_Laborwerte_Werte(8) As Label
    Public Shared Sub Werte_Labels_erstellen_Laborwerte_Daten()
        'Variable Angabe für das Rand Abstand oben
        Dim X As Integer = 152
        Dim rand As Integer = 36
        For i As Integer = 1 To 9
            lbl_Laborwerte_Werte(i - 1) = New Label
            lbl_Laborwerte_Werte(i - 1).BackColor = Color.Transparent
            lbl_Laborwerte_Werte(i - 1).ForeColor = Color.Blue
            lbl_Laborwerte_Werte(i - 1).Font = New System.Drawing.Font("Arial", 9.75, FontStyle.Bold, GraphicsUnit.Point)
            lbl_Laborwerte_Werte(i - 1).Location = New System.Drawing.Point(X, rand)
            lbl_Laborwerte_Werte(i - 1).Name = "lbl_Laborwerte_Werte"
            ' At 216 pixels, these value labels are wider than the averages values (80), because
            ' Panel16 has no explanation column to the right.
            lbl_Laborwerte_Werte(i - 1).Size = New System.Drawing.Size(216, 16)
            lbl_Laborwerte_Werte(i - 1).TabStop = False
            lbl_Laborwerte_Werte(i - 1).Text = ""
            rand = rand + 18
            Form1.Mainform.Panel16.Controls.Add(lbl_Laborwerte_Werte(i - 1))
        Next
    End Sub

    ''' <summary>
    ''' Six slots for the medication rows. Values start at X = 128, which is 8 + 120 (the medication
    ''' caption width), at y = 36, 56, …, 136 beside captions 1 to 6.
    ''' </summary>
    Public Shared lbl_Medikamente_Information(5) As Label
    Public Shared Sub Werte_Labels_erstellen_Medikamenten_Daten()
        'Variable Angabe für das Rand Abstand oben
        Dim X As Integer = 128
        Dim rand As Integer = 36
        For i As Integer = 1 To 6
            lbl_Medikamente_Information(i - 1) = New Label
            lbl_Medikamente_Information(i - 1).BackColor = Color.Transparent
            lbl_Medikamente_Information(i - 1).ForeColor = Color.Blue
            lbl_Medikamente_Information(i - 1).Font = New System.Drawing.Font("Arial", 9.75, FontStyle.Bold, GraphicsUnit.Point)
            lbl_Medikamente_Information(i - 1).Location = New System.Drawing.Point(X, rand)
            lbl_Medikamente_Information(i - 1).Name = "lbl_Medikamente_Information"
            lbl_Medikamente_Information(i - 1).Size = New System.Drawing.Size(320, 16)
            lbl_Medikamente_Information(i - 1).TabStop = False
            ' Same 20 pixel step as Labels_erstellen_Medikamenten_Daten. The six values stop
            ' before the red heading row at 159.
            rand = rand + 20
            Form1.Mainform.Panel28.Controls.Add(lbl_Medikamente_Information(i - 1))
        Next
    End Sub


    ''' <summary>
    ''' Five slots for the time range rows. Starting at y = 180 matches caption row 8, and the 20
    ''' pixel step keeps slots 0 to 4 on captions 8 to 12.
    ''' </summary>
    Public Shared lbl_Korrekturfaktor_Information(4) As Label
    Public Shared Sub Werte_Labels_erstellen_Korrekturwerte_Daten()
        'Variable Angabe für das Rand Abstand oben
        Dim X As Integer = 168
        Dim rand As Integer = 180
        For i As Integer = 1 To 5
            lbl_Korrekturfaktor_Information(i - 1) = New Label
            lbl_Korrekturfaktor_Information(i - 1).BackColor = Color.Transparent
            lbl_Korrekturfaktor_Information(i - 1).ForeColor = Color.Blue
            lbl_Korrekturfaktor_Information(i - 1).Font = New System.Drawing.Font("Arial", 9.75, FontStyle.Bold, GraphicsUnit.Point)
            ' X = 168 clears the 160 pixel wide time range captions placed at X = 8.
            lbl_Korrekturfaktor_Information(i - 1).Location = New System.Drawing.Point(X, rand)
            lbl_Korrekturfaktor_Information(i - 1).Name = "lbl_Korrekturfaktor_Information"
            lbl_Korrekturfaktor_Information(i - 1).Size = New System.Drawing.Size(176, 16)
            lbl_Korrekturfaktor_Information(i - 1).TabStop = False
            rand = rand + 20
            Form1.Mainform.Panel28.Controls.Add(lbl_Korrekturfaktor_Information(i - 1))
        Next
    End Sub

    ''' <summary>
    ''' Nine slots for Panel14 values. Index i − 1 sits between caption i and explanation i on the
    ''' same row.
    ''' </summary>
    Public Shared lbl_Durchschnittswerte_Information(8) As Label
    Public Shared Sub Werte_Labels_erstellen_BZ_Durchschnittswerte_Daten()
        'Variable Angabe für das Rand Abstand oben
        Dim X As Integer = 152
        Dim rand As Integer = 36
        For i As Integer = 1 To 9
            lbl_Durchschnittswerte_Information(i - 1) = New Label
            lbl_Durchschnittswerte_Information(i - 1).BackColor = Color.Transparent
            lbl_Durchschnittswerte_Information(i - 1).ForeColor = Color.Blue
            lbl_Durchschnittswerte_Information(i - 1).Font = New System.Drawing.Font("Arial", 9.75, FontStyle.Bold, GraphicsUnit.Point)
            lbl_Durchschnittswerte_Information(i - 1).Location = New System.Drawing.Point(X, rand)
            lbl_Durchschnittswerte_Information(i - 1).Name = " lbl_Durchschnittswerte_Information"
            ' The width is held to 80 so the value ends at 232, before the explanation text at X =
            ' 240.
            lbl_Durchschnittswerte_Information(i - 1).Size = New System.Drawing.Size(80, 16)
            lbl_Durchschnittswerte_Information(i - 1).TabStop = False
            rand = rand + 18
            ' Adds to the same Panel14 as the captions and explanations. All three column methods
            ' must run for the averages panel to show complete rows.
            Form1.Mainform.Panel14.Controls.Add(lbl_Durchschnittswerte_Information(i - 1))
        Next
    End Sub

#End Region
End Class
