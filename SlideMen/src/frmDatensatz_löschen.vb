' Shows the signed-in user's diary entries for one day as a column of buttons, one per row,
' ordered by time. Callers set Datum_löschen and Ändern before showing the form, because Load uses
' both. A click either opens BZ_Wert_eingeben for the entry or, after a Yes confirmation, deletes
' the row through Datensatz_löschen. Either way the panel is cleared and rebuilt from a fresh
' query. All database work goes through the shared connection Form1.Mainform.conn.
Imports System.Data.OleDb
Public Class frmDatensatz_löschen
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Day whose entries are queried; must be set before Load runs.
    ''' </summary>
    Public Datum_löschen As Date
    ''' <summary>True: ein Klick öffnet den Eintrag in BZ_Wert_eingeben zum Ändern statt ihn zu löschen.</summary>
    Public Ändern As Boolean
    Dim cmd As OleDbCommand
    Dim da As OleDbDataAdapter
    Dim ds As DataSet
    Dim Button As Button
    Private Sub frmDatensatz_löschen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Class_Daten.abrunden(Me, 0, 0, Me.Width, Me.Height, 20)
        Class_Daten.abrunden(Panel1, 0, 0, Panel1.Width, Panel1.Height, 20)
        If Ändern Then Label1.Text = "Tagebucheintrag ändern"
        Button_laden_und_erstellen()
    End Sub
    Private Sub KeyPress_prüfen(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview lets the form see Escape even when a button has focus.
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Row count of the last query; minID and maxID are the lowest and highest IDs shown, and
    ''' Button_click scans between them.
    ''' </summary>
    Dim icounter As Integer
    Dim minID As Integer
    Dim maxID As Integer
    Private Sub Button_laden_und_erstellen()
        ' The date goes inside # delimiters, month first. The escaped slashes stay literal
        ' whatever the culture's date separator is. The user name is a positional parameter, and
        ' Nothing becomes "".
        cmd = New OleDbCommand("Select ID, Datum, Uhrzeit, Blutzucker, BE from Diabetes_Werte_Tabelle where Datum = #" & Format(Datum_löschen, "MM\/dd\/yyyy") & "# and BenutzerLoginName = ? order by Uhrzeit", Form1.Mainform.conn)
        cmd.Parameters.AddWithValue("BenutzerLoginName", If(Class_Daten.UserName, ""))

        da = New OleDbDataAdapter(cmd)
        ds = New DataSet

        Try
            ' Fill opens and closes the connection itself when it is closed.
            da.Fill(ds, "Diabetes_Werte_Tabelle")
            If ds.Tables(0).Rows.Count <= 0 Then
                ' Keine Daten vorhanden, Meldung ausgeben und das Fenster schließen
                MessageBox.Show("Keine Daten für das gewählte Datum vorhanden", "Kein Daten vorhanden", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                If Form1.Mainform.conn.State = ConnectionState.Open Then
                    Form1.Mainform.conn.Close()
                End If
                ' Also reached after the day's last entry is deleted, so the form closes once
                ' nothing is left to list.
                Me.Close()
            Else

                icounter = ds.Tables(0).Rows.Count
                ' Each button is 32 px high with a 5 px gap, so rows step by 37. The third button
                ' sits at 8 + 2 × 37 = 82.
                Dim yPoint = 8
                ' The array has icounter + 1 slots and slot 0 stays 0, so after sorting it comes
                ' first when IDs are positive. Example: IDs 7, 3, 12 sort to {0, 3, 7, 12}, giving
                ' minID 3 and maxID 12.
                Dim IDs(icounter) As Integer

                For i = 1 To icounter
                    Button = New Button
                    Button.FlatStyle = FlatStyle.System
                    Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    Button.Location = New System.Drawing.Point(24, yPoint)
                    ' The row ID is stored as the button's Name, which Button_click reads back.
                    Button.Name = ds.Tables(0).Rows(i - 1).Item("ID")
                    IDs(i) = ds.Tables(0).Rows(i - 1).Item("ID")
                    Button.Size = New System.Drawing.Size(312, 32)
                    Button.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                    Button.TabIndex = i
                    ' The blood sugar value is passed through Maßeinheit_prüfen, then followed by
                    ' the unit text in strMaßeinheit.
                    Button.Text = "Uhrzeit " & ds.Tables(0).Rows(i - 1).Item("Uhrzeit") & " - BZWert " & Class_Daten.Maßeinheit_prüfen(ds.Tables(0).Rows(i - 1).Item("Blutzucker")) & " " & Class_Daten.strMaßeinheit & " - BE " & ds.Tables(0).Rows(i - 1).Item("BE")

                    yPoint = yPoint + 37

                    Me.Panel1.Controls.Add(Button)
                    AddHandler Button.Click, New System.EventHandler(AddressOf Me.Button_click)
                Next i
                Array.Sort(IDs)
                minID = IDs(1)
                maxID = IDs(icounter)
            End If

        Catch ex As Exception
            ' On error the full exception text is shown and the panel stays empty.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    Dim Id_löschen As String
    Private Sub Button_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Ändern Then
            Dim Eingabe As New BZ_Wert_eingeben
            Eingabe.ID_ändern = CInt(CType(sender, Button).Name)
            Eingabe.ShowDialog()
            Eingabe.Dispose()
            ' Old buttons are removed before the rebuild, which otherwise would add a second set
            ' below them.
            Me.Panel1.Controls.Clear()
            Button_laden_und_erstellen()
            Exit Sub
        End If
        ' Each integer from minID to maxID is compared, as text, with the clicked button's Name.
        ' For example, Name "7" with IDs 3..12 matches at j = 7. Answering No leaves the loop.
        For j = minID To maxID
            Dim Name As String = CType(sender, Button).Name
            If Name = CType(j, String) Then
                If MessageBox.Show("Datensatz """ & CType(sender, Button).Text & """ jetzt löschen?", "Datensatz löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    Id_löschen = CType(j, String)
                    Datensatz_löschen()
                    ' The day profile and averages are reloaded after the row is gone.
                    Class_DB_Connection.Tagesprofil_laden()
                    Call Class_DB_Connection.Durchschnittswerte()
                Else
                    Exit For
                End If
            End If
        Next j
    End Sub

    ''' <summary>
    ''' Deletes the row whose ID is in Id_löschen, so that field must be set first. The connection
    ''' is opened explicitly because ExecuteNonQuery needs an open connection. It is closed on
    ''' success, on error, and once more afterwards if still open. The list is then rebuilt.
    ''' </summary>
    Public Sub Datensatz_löschen()
        cmd = New OleDbCommand("DELETE from Diabetes_Werte_Tabelle where ID = " & Id_löschen & "", Form1.Mainform.conn)

        Try
            Form1.Mainform.conn.Open()
            cmd.ExecuteNonQuery()
            Form1.Mainform.conn.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            If Form1.Mainform.conn.State = ConnectionState.Open Then
                Form1.Mainform.conn.Close()
            End If
        End Try
        If Form1.Mainform.conn.State = ConnectionState.Open Then
            Form1.Mainform.conn.Close()
        End If
        Me.Panel1.Controls.Clear()
        Button_laden_und_erstellen()
    End Sub

    Private Sub frmDatensatz_löschen_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim brush As System.Drawing.Drawing2D.LinearGradientBrush
        ' A 40 px header band is drawn, shading from white to black top to bottom.
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, 40)
        brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.White, Color.Black, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(brush, rect)
        brush.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
