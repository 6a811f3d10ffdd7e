' Six click handlers each open a modal PrintChart dialog for one stored measurement series, and
' paired mouse handlers shade the menu buttons while the cursor is over them. Each chart handler
' calls Mainform_ausblenden, builds a fresh PrintChart in the shared chartprint field and passes
' it field names, a caption, one of the ds_temp_* datasets, a table name and a start offset. It
' then calls Werte_übergeben, blocks in ShowDialog, disposes the dialog, calls Mainform_einblenden
' and re-enables TimNewsticker only when Newsticker_gestartet is True. A tab-change handler shows
' or removes a hint label on TP_Menü_6, depending on whether all five Class_Daten.strButtonEigen
' slots hold "Leer".
Imports System.Data.OleDb
Imports System.Threading
Imports System.Drawing.Text
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Datasets Diagramme"
#End Region

#Region "Click Events Diagramm"

    ''' <summary>
    ''' Charts the Gesamtcholesterin series with a single field, so strFeldname_2 keeps whatever a
    ''' new PrintChart starts with. A new PrintChart is built on every click, so nothing set by an
    ''' earlier chart carries over.
    ''' </summary>
    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        Mainform_ausblenden()
        chartprint = New PrintChart()
        chartprint.strFeldname_1 = "Gesamtcholesterin"
        chartprint.strNameDaten = "Gesamtcholesterin"
        ' The dataset's first table must exist, because this line and the row count below both
        ' index Tables(0) and throw if the dataset has no tables.
        chartprint.ds = ds_temp_Gesamtcholesterin
        chartprint.ds.Tables(0).TableName = "Diabetes_Cholesterin_Tabelle"
        ' Runs only after the field names, dataset and table name are set and before the dialog
        ' opens; keep this order when adding settings.
        Werte_übergeben()
        ' Start offset so the chart covers the last ten rows: 25 rows give 15, while 10 rows or
        ' fewer (for example 7) give 0, so the offset never goes negative.
        If ds_temp_Gesamtcholesterin.Tables(0).Rows.Count > 10 Then
            chartprint.intCountDatenmenge = ds_temp_Gesamtcholesterin.Tables(0).Rows.Count - 10
        Else
            chartprint.intCountDatenmenge = 0
        End If
        chartprint.Label17.Text = "Gesamtcholesterin"
        ' ShowDialog blocks until the user closes the chart, so the disposal and restore steps
        ' below run only afterwards.
        chartprint.ShowDialog()

        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so its resources
        ' are released here explicitly.
        chartprint.Dispose()
        Mainform_einblenden()
        ' The ticker timer is turned back on only if it had been started; this handler enables it
        ' but never disables it.
        If Newsticker_gestartet = True Then
            TimNewsticker.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Weight chart: the data column is "Gewicht" while the series name and caption use
    ''' "Körpergewicht", so column name and display text differ here.
    ''' </summary>
    Private Sub PictureBox19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox19.Click
        Mainform_ausblenden()

        chartprint = New PrintChart()
        chartprint.strFeldname_1 = "Gewicht"
        chartprint.strNameDaten = "Körpergewicht"
        chartprint.ds = ds_temp_Gewicht
        chartprint.ds.Tables(0).TableName = "Diabetes_Gewichts_Tabelle"
        Werte_übergeben()
        ' Same last-ten-rows offset as above, taken from ds_temp_Gewicht: 12 rows give 2, while 10
        ' rows or fewer give 0.
        If ds_temp_Gewicht.Tables(0).Rows.Count > 10 Then
            chartprint.intCountDatenmenge = ds_temp_Gewicht.Tables(0).Rows.Count - 10
        Else
            chartprint.intCountDatenmenge = 0
        End If
        chartprint.Label17.Text = "Körpergewicht"
        chartprint.ShowDialog()

        chartprint.Dispose()
        Mainform_einblenden()
        If Newsticker_gestartet = True Then
            TimNewsticker.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Blood pressure is one of only two series given a second field (Blutdruck_1 and Blutdruck_2),
    ''' so PrintChart receives two columns from the same table.
    ''' </summary>
    Private Sub PictureBox18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox18.Click
        Mainform_ausblenden()

        chartprint = New PrintChart()
        chartprint.strFeldname_1 = "Blutdruck_1"
        chartprint.strFeldname_2 = "Blutdruck_2"
        chartprint.strNameDaten = "Blutdruck"
        chartprint.ds = ds_temp_Blutdruck
        chartprint.ds.Tables(0).TableName = "Diabetes_Blutdruck_Tabelle"
        Werte_übergeben()
        ' Offset from the blood pressure row count: 30 rows give 20, and 10 rows or fewer give 0.
        If ds_temp_Blutdruck.Tables(0).Rows.Count > 10 Then
            chartprint.intCountDatenmenge = ds_temp_Blutdruck.Tables(0).Rows.Count - 10
        Else
            chartprint.intCountDatenmenge = 0
        End If
        chartprint.Label17.Text = "Blutdruck"
        chartprint.ShowDialog()

        chartprint.Dispose()
        Mainform_einblenden()
        If Newsticker_gestartet = True Then
            TimNewsticker.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' LDL-HDL chart: passes LDL and HDL as two separate fields together with the series name
    ''' "LDL-HDL Faktor"; no ratio is computed in this handler.
    ''' </summary>
    Private Sub PictureBox17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox17.Click
        Mainform_ausblenden()

        chartprint = New PrintChart()
        chartprint.strFeldname_1 = "LDL"
        chartprint.strFeldname_2 = "HDL"
        chartprint.strNameDaten = "LDL-HDL Faktor"
        chartprint.ds = ds_temp_LDL_HDL_Faktor
        chartprint.ds.Tables(0).TableName = "Diabetes_HDL_LDL_Tabelle"
        Werte_übergeben()
        ' Same clamp: 11 rows give 1, and 10 rows or fewer give 0.
        If ds_temp_LDL_HDL_Faktor.Tables(0).Rows.Count > 10 Then
            chartprint.intCountDatenmenge = ds_temp_LDL_HDL_Faktor.Tables(0).Rows.Count - 10
        Else
            chartprint.intCountDatenmenge = 0
        End If
        chartprint.Label17.Text = "LDL-HDL Faktor"
        chartprint.ShowDialog()

        chartprint.Dispose()
        Mainform_einblenden()
        If Newsticker_gestartet = True Then
            TimNewsticker.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Triglyceride chart, single field, same open, dispose and restore sequence as the others.
    ''' </summary>
    Private Sub PictureBox20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox20.Click
        Mainform_ausblenden()

        chartprint = New PrintChart()
        chartprint.strFeldname_1 = "Triglyceride"
        chartprint.strNameDaten = "Triglyceride"
        chartprint.ds = ds_temp_Triglyceride
        chartprint.ds.Tables(0).TableName = "Diabetes_Triglyceride_Tabelle"
        Werte_übergeben()
        If ds_temp_Triglyceride.Tables(0).Rows.Count > 10 Then
            chartprint.intCountDatenmenge = ds_temp_Triglyceride.Tables(0).Rows.Count - 10
        Else
            chartprint.intCountDatenmenge = 0
        End If
        chartprint.Label17.Text = "Triglyceride"
        chartprint.ShowDialog()

        chartprint.Dispose()
        Mainform_einblenden()
        If Newsticker_gestartet = True Then
            TimNewsticker.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Creatinine chart, single field; the table is renamed to "Diabetes_Kreatinin_Tabelle" before
    ''' the dialog opens.
    ''' </summary>
    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        Mainform_ausblenden()

        chartprint = New PrintChart()
        chartprint.strFeldname_1 = "Kreatinin"
        chartprint.strNameDaten = "Kreatinin"
        chartprint.ds = ds_temp_Kreatinin
        chartprint.ds.Tables(0).TableName = "Diabetes_Kreatinin_Tabelle"
        Werte_übergeben()
        If ds_temp_Kreatinin.Tables(0).Rows.Count > 10 Then
            chartprint.intCountDatenmenge = ds_temp_Kreatinin.Tables(0).Rows.Count - 10
        Else
            chartprint.intCountDatenmenge = 0
        End If
        chartprint.Label17.Text = "Kreatinin"
        chartprint.ShowDialog()

        chartprint.Dispose()
        Mainform_einblenden()
        If Newsticker_gestartet = True Then
            TimNewsticker.Enabled = True
        End If
    End Sub

#End Region

#Region "MouseOver & MousLeave TabPage1"

    ''' <summary>
    ''' One handler serves all three Tab_1 buttons through its Handles list; it picks the sender by
    ''' its Name string. If a button's Name no longer matches a Case string, the Select finds no
    ''' match and that button is never shaded.
    ''' </summary>
    Private Sub Tab_1_Button1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tab_1_Button1.MouseMove, Tab_1_Button2.MouseMove, Tab_1_Button3.MouseMove

        Dim btn As Button
        ' CType throws if the sender is not a Button; every control in the Handles list is a
        ' Button, so the cast holds as long as that list stays that way.
        btn = CType(sender, Button)
        Select Case btn.Name
            Case "Tab_1_Button1"
                ' MouseMove fires repeatedly while the cursor moves, so this assignment repeats;
                ' setting the same colour again leaves the button unchanged.
                Tab_1_Button1.BackColor = Color.WhiteSmoke
            Case "Tab_1_Button2"
                Tab_1_Button2.BackColor = Color.WhiteSmoke
            Case "Tab_1_Button3"
                Tab_1_Button3.BackColor = Color.WhiteSmoke

        End Select

    End Sub

    ''' <summary>
    ''' Counterpart of the MouseMove handler: resets to White when the cursor leaves. Its Handles
    ''' list and Case strings must match the MouseMove handler's, or a button can keep the
    ''' WhiteSmoke shade.
    ''' </summary>
    Private Sub Tab_1_Button1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab_1_Button1.MouseLeave, Tab_1_Button2.MouseLeave, Tab_1_Button3.MouseLeave

        Dim btn As Button
        btn = CType(sender, Button)
        Select Case btn.Name
            Case "Tab_1_Button1"
                Tab_1_Button1.BackColor = Color.White
            Case "Tab_1_Button2"
                Tab_1_Button2.BackColor = Color.White
            Case "Tab_1_Button3"
                Tab_1_Button3.BackColor = Color.White

        End Select

    End Sub

    ''' <summary>
    ''' Hover shading for the five Tab_2 buttons, following the same Name dispatch as Tab_1.
    ''' </summary>
    Private Sub Tab_2_Button1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tab_2_Button1.MouseMove, Tab_2_Button2.MouseMove, Tab_2_Button3.MouseMove, Tab_2_Button4.MouseMove, Tab_2_Button5.MouseMove

        Dim btn As Button
        btn = CType(sender, Button)
        Select Case btn.Name
            Case "Tab_2_Button1"
                Tab_2_Button1.BackColor = Color.WhiteSmoke
            Case "Tab_2_Button2"
                Tab_2_Button2.BackColor = Color.WhiteSmoke
            Case "Tab_2_Button3"
                Tab_2_Button3.BackColor = Color.WhiteSmoke
            Case "Tab_2_Button4"
                Tab_2_Button4.BackColor = Color.WhiteSmoke
            Case "Tab_2_Button5"
                Tab_2_Button5.BackColor = Color.WhiteSmoke
        End Select

    End Sub

    ''' <summary>
    ''' Restores White for the same five Tab_2 buttons that the MouseMove handler shades.
    ''' </summary>
    Private Sub Tab_2_Button1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab_2_Button1.MouseLeave, Tab_2_Button2.MouseLeave, Tab_2_Button3.MouseLeave, Tab_2_Button4.MouseLeave, Tab_2_Button5.MouseLeave

        Dim btn As Button
        btn = CType(sender, Button)
        Select Case btn.Name
            Case "Tab_2_Button1"
                Tab_2_Button1.BackColor = Color.White
            Case "Tab_2_Button2"
                Tab_2_Button2.BackColor = Color.White
            Case "Tab_2_Button3"
                Tab_2_Button3.BackColor = Color.White
            Case "Tab_2_Button4"
                Tab_2_Button4.BackColor = Color.White
            Case "Tab_2_Button5"
                Tab_2_Button5.BackColor = Color.White
        End Select

    End Sub

    ''' <summary>
    ''' Hover shading for the four Tab_3 buttons.
    ''' </summary>
    Private Sub Tab_3_Button1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tab_3_Button1.MouseMove, Tab_3_Button2.MouseMove, Tab_3_Button3.MouseMove, Tab_3_Button4.MouseMove

        Dim btn As Button
        btn = CType(sender, Button)
        Select Case btn.Name
            Case "Tab_3_Button1"
                Tab_3_Button1.BackColor = Color.WhiteSmoke
            Case "Tab_3_Button2"
                Tab_3_Button2.BackColor = Color.WhiteSmoke
            Case "Tab_3_Button3"
                Tab_3_Button3.BackColor = Color.WhiteSmoke
            Case "Tab_3_Button4"
                Tab_3_Button4.BackColor = Color.WhiteSmoke

        End Select

    End Sub

    ''' <summary>
    ''' Restores White for the four Tab_3 buttons.
    ''' </summary>
    Private Sub Tab_3_Button1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab_3_Button1.MouseLeave, Tab_3_Button2.MouseLeave, Tab_3_Button3.MouseLeave, Tab_3_Button4.MouseLeave

        Dim btn As Button
        btn = CType(sender, Button)
        Select Case btn.Name
            Case "Tab_3_Button1"
                Tab_3_Button1.BackColor = Color.White
            Case "Tab_3_Button2"
                Tab_3_Button2.BackColor = Color.White
            Case "Tab_3_Button3"
                Tab_3_Button3.BackColor = Color.White
            Case "Tab_3_Button4"
                Tab_3_Button4.BackColor = Color.White

        End Select

    End Sub

    ''' <summary>
    ''' Hover shading for the four Tab_4 buttons.
    ''' </summary>
    Private Sub Tab_4_Button1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tab_4_Button1.MouseMove, Tab_4_Button2.MouseMove, Tab_4_Button3.MouseMove, Tab_4_Button4.MouseMove


        Dim btn As Button
        btn = CType(sender, Button)
        Select Case btn.Name
            Case "Tab_4_Button1"
                Tab_4_Button1.BackColor = Color.WhiteSmoke
            Case "Tab_4_Button2"
                Tab_4_Button2.BackColor = Color.WhiteSmoke
            Case "Tab_4_Button3"
                Tab_4_Button3.BackColor = Color.WhiteSmoke
            Case "Tab_4_Button4"
                Tab_4_Button4.BackColor = Color.WhiteSmoke

        End Select

    End Sub

    ''' <summary>
    ''' Restores White for the four Tab_4 buttons.
    ''' </summary>
    Private Sub Tab_4_Button1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab_4_Button1.MouseLeave, Tab_4_Button2.MouseLeave, Tab_4_Button3.MouseLeave, Tab_4_Button4.MouseLeave


        Dim btn As Button
        btn = CType(sender, Button)
        Select Case btn.Name
            Case "Tab_4_Button1"
                Tab_4_Button1.BackColor = Color.White
            Case "Tab_4_Button2"
                Tab_4_Button2.BackColor = Color.White
            Case "Tab_4_Button3"
                Tab_4_Button3.BackColor = Color.White
            Case "Tab_4_Button4"
                Tab_4_Button4.BackColor = Color.White

        End Select

    End Sub

    ''' <summary>
    ''' Covers the four Tab_5 buttons plus Button6, which does not follow the Tab_n naming; its Case
    ''' string must stay "Button6" for the shading to work.
    ''' </summary>
    Private Sub Tab_5_Button1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tab_5_Button1.MouseMove, Tab_5_Button2.MouseMove, Tab_5_Button4.MouseMove, Tab_5_Button3.MouseMove, Button6.MouseMove


        Dim btn As Button
        btn = CType(sender, Button)

        Select Case btn.Name
            Case "Tab_5_Button1"
                Tab_5_Button1.BackColor = Color.WhiteSmoke
            Case "Tab_5_Button2"
                Tab_5_Button2.BackColor = Color.WhiteSmoke
            Case "Tab_5_Button3"
                Tab_5_Button3.BackColor = Color.WhiteSmoke
            Case "Tab_5_Button4"
                Tab_5_Button4.BackColor = Color.WhiteSmoke
            Case "Button6"
                Button6.BackColor = Color.WhiteSmoke

        End Select

    End Sub

    ''' <summary>
    ''' Restores White for the Tab_5 buttons and Button6, matching the MouseMove list above.
    ''' </summary>
    Private Sub Tab_5_Button1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab_5_Button1.MouseLeave, Tab_5_Button2.MouseLeave, Tab_5_Button4.MouseLeave, Tab_5_Button3.MouseLeave, Button6.MouseLeave


        Dim btn As Button
        btn = CType(sender, Button)

        Select Case btn.Name
            Case "Tab_5_Button1"
                Tab_5_Button1.BackColor = Color.White
            Case "Tab_5_Button2"
                Tab_5_Button2.BackColor = Color.White
            Case "Tab_5_Button3"
                Tab_5_Button3.BackColor = Color.White
            Case "Tab_5_Button4"
                Tab_5_Button4.BackColor = Color.White
            Case "Button6"
                Button6.BackColor = Color.White
        End Select

    End Sub

    ''' <summary>
    ''' Hover shading for the five Tab_6 buttons.
    ''' </summary>
    Private Sub Tab_6_Button1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tab_6_Button1.MouseMove, Tab_6_Button2.MouseMove, Tab_6_Button3.MouseMove, Tab_6_Button4.MouseMove, Tab_6_Button5.MouseMove


        Dim btn As Button
        btn = CType(sender, Button)

        Select Case btn.Name
            Case "Tab_6_Button1"
                Tab_6_Button1.BackColor = Color.WhiteSmoke
            Case "Tab_6_Button2"
                Tab_6_Button2.BackColor = Color.WhiteSmoke
            Case "Tab_6_Button3"
                Tab_6_Button3.BackColor = Color.WhiteSmoke
            Case "Tab_6_Button4"
                Tab_6_Button4.BackColor = Color.WhiteSmoke
            Case "Tab_6_Button5"
                Tab_6_Button5.BackColor = Color.WhiteSmoke
        End Select

    End Sub

    ''' <summary>
    ''' Restores White for the five Tab_6 buttons.
    ''' </summary>
    Private Sub Tab_6_Button1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab_6_Button1.MouseLeave, Tab_6_Button2.MouseLeave, Tab_6_Button3.MouseLeave, Tab_6_Button4.MouseLeave, Tab_6_Button5.MouseLeave


        Dim btn As Button
        btn = CType(sender, Button)

        Select Case btn.Name
            Case "Tab_6_Button1"
                Tab_6_Button1.BackColor = Color.White
            Case "Tab_6_Button2"
                Tab_6_Button2.BackColor = Color.White
            Case "Tab_6_Button3"
                Tab_6_Button3.BackColor = Color.White
            Case "Tab_6_Button4"
                Tab_6_Button4.BackColor = Color.White
            Case "Tab_6_Button5"
                Tab_6_Button5.BackColor = Color.White
        End Select

    End Sub

#End Region

    ''' <summary>
    ''' Has no Handles clause, so it runs only where it is attached with AddHandler or called
    ''' directly.
    ''' </summary>
    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Acts only when the tab at index 5, the sixth tab, is selected; other tabs leave the
        ' label untouched.
        If Me.TabControl2.SelectedIndex = 5 Then

            ' The hint appears only when all five slots 0 to 4 hold "Leer"; if any one holds
            ' another value, the Else branch runs. VB's And evaluates all five comparisons with no
            ' short-circuit, so each slot must be readable.
            If Class_Daten.strButtonEigen(0) = "Leer" And Class_Daten.strButtonEigen(1) = "Leer" And Class_Daten.strButtonEigen(2) = "Leer" And Class_Daten.strButtonEigen(3) = "Leer" And Class_Daten.strButtonEigen(4) = "Leer" Then
                ' Removes and disposes any earlier label before building a new one, so repeated
                ' visits to this tab never stack duplicate labels on TP_Menü_6.
                Me.TP_Menü_6.Controls.Remove(Me.lblHinweiseBenutzerdefiniert)
                If Me.lblHinweiseBenutzerdefiniert IsNot Nothing Then Me.lblHinweiseBenutzerdefiniert.Dispose()
                Me.lblHinweiseBenutzerdefiniert = New Label()
                Me.lblHinweiseBenutzerdefiniert.Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Me.lblHinweiseBenutzerdefiniert.BackColor = Color.Transparent
                Me.lblHinweiseBenutzerdefiniert.ForeColor = Color.White
                Me.lblHinweiseBenutzerdefiniert.Location = New System.Drawing.Point(16, 25)
                ' The control Name is "lblHinweise", not the field name, which matters for any
                ' lookup by key in Controls.
                Me.lblHinweiseBenutzerdefiniert.Name = "lblHinweise"
                Me.lblHinweiseBenutzerdefiniert.Size = New System.Drawing.Size(890, 24)
                Me.lblHinweiseBenutzerdefiniert.TabIndex = 48
                ' The label spans 890 pixels from x=16, with its text centred in one 24-pixel-high
                ' row.
                Me.lblHinweiseBenutzerdefiniert.Text = "Hier können Sie Ihre 5 Lieblingsfunktionen speichern, einfach unter Einstellungen auswählen!"
                Me.lblHinweiseBenutzerdefiniert.TextAlign = ContentAlignment.MiddleCenter
                Me.TP_Menü_6.Controls.Add(Me.lblHinweiseBenutzerdefiniert)
            Else
                ' The label is removed from the tab but not disposed; the field keeps it, and the
                ' next visit with all slots empty disposes it before creating a new one.
                Me.TP_Menü_6.Controls.Remove(Me.lblHinweiseBenutzerdefiniert)
            End If

        End If

    End Sub


#Region "Deklarationen"
#End Region

End Class
