''' <summary>
''' Datierte Laborwerte (HbA1c bis LDL) oder sonstige Werte (Gewicht, Blutdruck, Puls) eintragen.
''' Leere Felder fügen nichts ein; die gefüllten Felder einer Tabelle bilden eine Zeile (HDL mit LDL,
''' systolisch mit diastolisch und Puls). Zahlen mit Dezimalkomma.
''' </summary>
Public Class frmLaborwerte

    ''' <summary>Je Feld: Beschriftung, Tabelle, Spalte.</summary>
    Private Shared ReadOnly Laborfelder(,) As String = { _
        {"HbA1c (%):", "Diabetes_Hba1c_Tabelle", "Hba1c"}, _
        {"Fructosamin (µmol/l):", "Diabetes_Fructosamin_Tabelle", "Fructosamin"}, _
        {"Gesamtcholesterin (mg/dl):", "Diabetes_Cholesterin_Tabelle", "Gesamtcholesterin"}, _
        {"Triglyceride (mg/dl):", "Diabetes_Triglyceride_Tabelle", "Triglyceride"}, _
        {"Kreatinin (mg/dl):", "Diabetes_Kreatinin_Tabelle", "Kreatinin"}, _
        {"HDL-Cholesterin (mg/dl):", "Diabetes_HDL_LDL_Tabelle", "HDL"}, _
        {"LDL-Cholesterin (mg/dl):", "Diabetes_HDL_LDL_Tabelle", "LDL"}}
    ''' <summary>
    ''' Same three-column layout as Laborfelder. The last three rows share
    ''' Diabetes_Blutdruck_Tabelle, so Speichern writes whichever of them are filled as one row.
    ''' </summary>
    Private Shared ReadOnly Sonstige_Felder(,) As String = { _
        {"Körpergewicht (kg):", "Diabetes_Gewichts_Tabelle", "Gewicht"}, _
        {"Blutdruck systolisch (mmHg):", "Diabetes_Blutdruck_Tabelle", "Blutdruck_1"}, _
        {"Blutdruck diastolisch (mmHg):", "Diabetes_Blutdruck_Tabelle", "Blutdruck_2"}, _
        {"Puls (Schläge/Minute):", "Diabetes_Blutdruck_Tabelle", "Puls"}}

    ''' <summary>
    ''' Set once in the constructor. Row i of Felder describes txtWerte(i), and Speichern relies on
    ''' that index pairing throughout.
    ''' </summary>
    Private Felder(,) As String
    Friend txtWerte() As TextBox

    Public Sub New(ByVal Sonstiges As Boolean)
        InitializeComponent()
        Form1.Dialog_einrichten(Me, Panel1, Button4)
        ' The Sonstiges flag only chooses this array. Everything later, including the number of
        ' boxes and the inserted tables, follows from Felder.
        Felder = If(Sonstiges, Sonstige_Felder, Laborfelder)
        If Sonstiges Then Label1.Text = "Sonstiges hinzufügen"
        ' One box per field row, for example 4 boxes (indices 0 to 3) for Sonstiges.
        ReDim txtWerte(Felder.GetLength(0) - 1)
        For i As Integer = 0 To Felder.GetLength(0) - 1
            Dim Beschriftung As New Label
            Beschriftung.Font = Label2.Font
            ' Rows are 40 px apart. The label sits 4 px lower than its box (60 against 56), so row
            ' 2 has its label at y 140 and its box at 136.
            Beschriftung.Location = New Point(8, 60 + i * 40)
            Beschriftung.Size = Label2.Size
            Beschriftung.Text = Felder(i, 0)
            txtWerte(i) = New TextBox
            txtWerte(i).Font = dtpDatum.Font
            txtWerte(i).Location = New Point(216, 56 + i * 40)
            txtWerte(i).Size = New Size(128, 22)
            ' Tab order follows the row order, starting after index 0.
            txtWerte(i).TabIndex = i + 1
            Panel1.Controls.Add(Beschriftung)
            Panel1.Controls.Add(txtWerte(i))
        Next
        ' The panel grows by 40 px per row, and only then are Button2 and the client height moved
        ' below it. Reordering these lines would place the button over the fields.
        Panel1.Height += Felder.GetLength(0) * 40
        Button2.Top = Panel1.Bottom + 11
        Me.ClientSize = New Size(Me.ClientSize.Width, Button2.Bottom + 16)
    End Sub

    ''' <summary>
    ''' Prüft die Felder (gelb: keine Zahl, oder leer, während ein anderes Feld derselben Zeile
    ''' gefüllt ist; der Puls darf fehlen) und fügt je Tabelle eine Zeile ein. False bei Fehlern.
    ''' </summary>
    Public Function Speichern() As Boolean
        ' Distinct tables that have at least one non-blank field, in the order of their first
        ' filled field. A table with all fields blank is never inserted.
        Dim Tabellen As New List(Of String)
        For i As Integer = 0 To Felder.GetLength(0) - 1
            If txtWerte(i).Text.Trim <> "" AndAlso Not Tabellen.Contains(Felder(i, 1)) Then Tabellen.Add(Felder(i, 1))
        Next
        Dim Fehler As Boolean = False
        For i As Integer = 0 To Felder.GetLength(0) - 1
            Dim Zahl As Double
            ' A blank field is wrong only if another field of its table is filled and it is not
            ' Puls. A filled field is wrong if TryParse fails under the current culture. Example:
            ' systolic 120 with diastolic blank marks diastolic, while a blank Puls passes.
            Dim Falsch As Boolean = If(txtWerte(i).Text.Trim = "", Tabellen.Contains(Felder(i, 1)) And Felder(i, 2) <> "Puls", Not Double.TryParse(txtWerte(i).Text.Trim, Zahl))
            txtWerte(i).BackColor = If(Falsch, Color.Yellow, Color.White)
            ' Every field is checked before returning, so all wrong fields turn yellow at once,
            ' not only the first.
            Fehler = Fehler Or Falsch
        Next
        ' Repaints so the yellow marks show before the modal message box.
        Me.Refresh()
        If Fehler Then
            MessageBox.Show("Bitte vervollständigen oder korrigieren Sie die gelb markierten Angaben.", "Fehlende Angaben", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        For Each strTabelle As String In Tabellen
            Dim strSpalten As String = "BenutzerLoginName, Datum"
            Dim Werte As New List(Of Object)
            Werte.Add(Class_Daten.UserName)
            Werte.Add(dtpDatum.Value.Date)
            For i As Integer = 0 To Felder.GetLength(0) - 1
                If Felder(i, 1) = strTabelle AndAlso txtWerte(i).Text.Trim <> "" Then
                    strSpalten &= ", " & Felder(i, 2)
                    ' CDbl uses the same culture as TryParse above, so any value that reaches this
                    ' line converts.
                    Werte.Add(CDbl(txtWerte(i).Text.Trim))
                End If
            Next
            ' Space(n-1) with each space replaced by ",?" yields n placeholders. Example: HDL and
            ' LDL filled gives 4 values and "?,?,?,?". Table and column names come only from the
            ' fixed arrays.
            Form1.Mainform.Befehl_ausführen("INSERT INTO " & strTabelle & " (" & strSpalten & ") VALUES (?" & Replace(Space(Werte.Count - 1), " ", ",?") & ")", Werte.ToArray)
        Next
        Return True
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The dialog stays open on False, keeping the yellow marks for correction.
        If Speichern() Then Me.Close()
    End Sub

End Class
