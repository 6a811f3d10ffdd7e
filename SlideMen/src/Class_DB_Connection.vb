' Loads the logged-in user's personal data and latest lab results from an OleDb database into the
' label arrays of Class_Labels_erstellen and a few controls on Form1.Mainform. Each Shared Sub
' builds one or two queries over Form1.Mainform.conn, each filtered by UserName. It fills a fresh
' DataSet, reads only the first row and writes display text, clearing a label when a value is null
' or no row exists. The shared fields cmd, da and ds are overwritten by each query, so no sub
' depends on data left by another. The personal-data sub also sets the insulin and tablet name
' variables and intZielwert, and derives age and BMI.
Imports System.Math
Partial Public Class Class_DB_Connection

    '### Verbindungsdaten #############################################################################################
    Public Shared cmd As OleDb.OleDbCommand
    ''' <summary>
    ''' Set by the lab-value subs; the personal-data sub uses local adapters instead.
    ''' </summary>
    Public Shared da As OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Holds only the result of the most recent Fill, since every query assigns a new DataSet here.
    ''' </summary>
    Public Shared ds As DataSet
    Public Shared Tab_Abfrage As Boolean

    '### Persönliche Daten laden ######################################################################################
    Public Shared Sub Persoenliche_Daten_laden()

        ' The wait cursor stays while both queries run and is reset after the BMI display at the
        ' end of the Try block.
        Cursor.Current = Cursors.WaitCursor

        ' OleDb matches the ? placeholder by position, not by the parameter name, so the single
        ' parameter added below fills it whatever it is called.
        Dim sqlPers As String = "Select * from Diabetes_Persoenliche_Daten_Tabelle where BenutzerLoginName = ?"

        Try
            ' A new DataSet makes Tables(0) the table of this query alone.
            ds = New DataSet
            cmd = New OleDb.OleDbCommand(sqlPers, Form1.Mainform.conn)
            cmd.Parameters.Add(New OleDb.OleDbParameter("@BenutzerLoginName", UserName))
            ' Fill opens the shared connection if it is closed and closes it again afterwards; an
            ' already open connection is left open.
            Dim daPers As New OleDb.OleDbDataAdapter(cmd)
            daPers.Fill(ds)

            '### Werte unterhalb LOGIN einblenden ##########################################################
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("BenutzerLoginName")) Then
                ' The label index fixes where each column appears; index 6, the age label, is also
                ' tested by the BMI check further down, so moving it changes that logic.
                Class_Labels_erstellen.lbl_Persönliche_Werte(0).Text = ds.Tables(0).Rows(0).Item("BenutzerLoginName")
            Else
                Class_Labels_erstellen.lbl_Persönliche_Werte(0).Text = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("Benutzer_Vorname")) Then
                Class_Labels_erstellen.lbl_Persönliche_Werte(1).Text = ds.Tables(0).Rows(0).Item("Benutzer_Vorname")
            Else
                Class_Labels_erstellen.lbl_Persönliche_Werte(1).Text = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("Benutzer_Nachname")) Then
                Class_Labels_erstellen.lbl_Persönliche_Werte(2).Text = ds.Tables(0).Rows(0).Item("Benutzer_Nachname")
            Else
                Class_Labels_erstellen.lbl_Persönliche_Werte(2).Text = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("Geschlecht")) Then
                Class_Labels_erstellen.lbl_Persönliche_Werte(3).Text = ds.Tables(0).Rows(0).Item("Geschlecht")
            Else
                Class_Labels_erstellen.lbl_Persönliche_Werte(3).Text = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("Diabetes_Typ")) Then
                Class_Labels_erstellen.lbl_Persönliche_Werte(4).Text = ds.Tables(0).Rows(0).Item("Diabetes_Typ")
            Else
                Class_Labels_erstellen.lbl_Persönliche_Werte(4).Text = ""
            End If

            Dim dtmGeburtsdatum As Date
            Dim dtmNow As Date
            Dim decDiff As Decimal
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("Geburtsdatum")) Then
                dtmGeburtsdatum = ds.Tables(0).Rows(0).Item("Geburtsdatum")
                ' ToShortDateString drops the time of day, and assigning the string back to a Date
                ' parses it at midnight, so the comparison with the stored birth date is by
                ' calendar day.
                dtmNow = Now.ToShortDateString
                ' A birth date equal to today clears both the date and the age; the empty age
                ' label then also suppresses the BMI further down.
                If dtmGeburtsdatum <> dtmNow Then
                    Class_Labels_erstellen.lbl_Persönliche_Werte(5).Text = ds.Tables(0).Rows(0).Item("Geburtsdatum")
                    ' DateDiff counts the month boundaries crossed; before the day of the month of
                    ' the birth date the current month is not yet whole. The whole months are
                    ' divided by 12 and cut down with Int. For example, a birth date of
                    ' 15.03.1980 and a date of 10.03.2020 give 479 months, so 39 years.
                    decDiff = DateDiff(DateInterval.Month, dtmGeburtsdatum, dtmNow) - If(dtmNow.Day < dtmGeburtsdatum.Day, 1, 0)
                    Class_Labels_erstellen.lbl_Persönliche_Werte(6).Text = CStr(Int(decDiff / 12)) & " Jahre"
                Else
                    Class_Labels_erstellen.lbl_Persönliche_Werte(6).Text = ""
                    Class_Labels_erstellen.lbl_Persönliche_Werte(5).Text = ""
                End If
            Else
                Class_Labels_erstellen.lbl_Persönliche_Werte(5).Text = ""
            End If

            Dim decGröße As Decimal = 0
            ' A height of zero or none leaves decGröße at 0, which turns off the BMI below.
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("Groesse")) AndAlso ds.Tables(0).Rows(0).Item("Groesse") > 0 Then
                ' The height is shown in centimetres as stored.
                Class_Labels_erstellen.lbl_Persönliche_Werte(8).Text = ds.Tables(0).Rows(0).Item("Groesse") & " cm"
                ' Converting to metres and squaring gives the BMI divisor in square metres: 180 cm
                ' becomes 1.8 and then 3.24.
                decGröße = ds.Tables(0).Rows(0).Item("Groesse") / 100 ' Größe für die Berechnung des BMI Wert
                decGröße *= decGröße
            Else
                Class_Labels_erstellen.lbl_Persönliche_Werte(8).Text = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("Bezeichnung_Normalinsulin")) Then
                Class_Labels_erstellen.lbl_Medikamente_Information(0).Text = ds.Tables(0).Rows(0).Item("Bezeichnung_Normalinsulin")
                ' Besides the label, the name is kept in strNormalInsulin; the null branch resets
                ' both, so no name from an earlier load survives, and the same pattern holds for
                ' the other insulin and tablet columns below.
                strNormalInsulin = ds.Tables(0).Rows(0).Item("Bezeichnung_Normalinsulin")
            Else
                Class_Labels_erstellen.lbl_Medikamente_Information(0).Text = ""
                strNormalInsulin = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("Bezeichnung_Verzoegerunginsulin")) Then
                Class_Labels_erstellen.lbl_Medikamente_Information(1).Text = ds.Tables(0).Rows(0).Item("Bezeichnung_Verzoegerunginsulin")
                strBasalInsulin = ds.Tables(0).Rows(0).Item("Bezeichnung_Verzoegerunginsulin")
            Else
                Class_Labels_erstellen.lbl_Medikamente_Information(1).Text = ""
                strBasalInsulin = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("Bezeichnug_weiteres_Insulin")) Then
                Class_Labels_erstellen.lbl_Medikamente_Information(2).Text = ds.Tables(0).Rows(0).Item("Bezeichnug_weiteres_Insulin")
                strSonstigesInsulin = ds.Tables(0).Rows(0).Item("Bezeichnug_weiteres_Insulin")
            Else
                Class_Labels_erstellen.lbl_Medikamente_Information(2).Text = ""
                strSonstigesInsulin = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("Tabletten")) Then
                Class_Labels_erstellen.lbl_Medikamente_Information(3).Text = ds.Tables(0).Rows(0).Item("Tabletten")
                Tabletten_1 = ds.Tables(0).Rows(0).Item("Tabletten")
            Else
                Class_Labels_erstellen.lbl_Medikamente_Information(3).Text = ""
                Tabletten_1 = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("Tabletten_2")) Then
                Class_Labels_erstellen.lbl_Medikamente_Information(4).Text = ds.Tables(0).Rows(0).Item("Tabletten_2")
                Tabletten_2 = ds.Tables(0).Rows(0).Item("Tabletten_2")
            Else
                Class_Labels_erstellen.lbl_Medikamente_Information(4).Text = ""
                Tabletten_2 = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("Tabletten_3")) Then
                Class_Labels_erstellen.lbl_Medikamente_Information(5).Text = ds.Tables(0).Rows(0).Item("Tabletten_3")
                Tabletten_3 = ds.Tables(0).Rows(0).Item("Tabletten_3")
            Else
                Class_Labels_erstellen.lbl_Medikamente_Information(5).Text = ""
                Tabletten_3 = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("BE_Faktor_1")) Then
                ' The five BE factors go unchanged to correction-factor labels 0 to 4, the cell
                ' converted to text in the current culture.
                Class_Labels_erstellen.lbl_Korrekturfaktor_Information(0).Text = ds.Tables(0).Rows(0).Item("BE_Faktor_1")
            Else
                Class_Labels_erstellen.lbl_Korrekturfaktor_Information(0).Text = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("BE_Faktor_2")) Then
                Class_Labels_erstellen.lbl_Korrekturfaktor_Information(1).Text = ds.Tables(0).Rows(0).Item("BE_Faktor_2")
            Else
                Class_Labels_erstellen.lbl_Korrekturfaktor_Information(1).Text = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("BE_Faktor_3")) Then
                Class_Labels_erstellen.lbl_Korrekturfaktor_Information(2).Text = ds.Tables(0).Rows(0).Item("BE_Faktor_3")
            Else
                Class_Labels_erstellen.lbl_Korrekturfaktor_Information(2).Text = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("BE_Faktor_4")) Then
                Class_Labels_erstellen.lbl_Korrekturfaktor_Information(3).Text = ds.Tables(0).Rows(0).Item("BE_Faktor_4")
            Else
                Class_Labels_erstellen.lbl_Korrekturfaktor_Information(3).Text = ""
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("BE_Faktor_5")) Then
                Class_Labels_erstellen.lbl_Korrekturfaktor_Information(4).Text = ds.Tables(0).Rows(0).Item("BE_Faktor_5")
            Else
                Class_Labels_erstellen.lbl_Korrekturfaktor_Information(4).Text = ""
            End If

            ' A target value that was never stored takes the column's default.
            intZielwert(0) = If(IsDBNull(ds.Tables(0).Rows(0).Item("Zielwert_1")), 80, ds.Tables(0).Rows(0).Item("Zielwert_1"))
            ' A stored value is used as it is, even zero; only a null cell falls back to the
            ' default.
            intZielwert(1) = If(IsDBNull(ds.Tables(0).Rows(0).Item("Zielwert_2")), 120, ds.Tables(0).Rows(0).Item("Zielwert_2"))
            intZielwert(2) = If(IsDBNull(ds.Tables(0).Rows(0).Item("Zielwert_3")), 180, ds.Tables(0).Rows(0).Item("Zielwert_3"))



            '### Gewichtstabelle ###########################################################################
            ' ### Gewichtsdaten nachlesen und anzeigen: ####################################################
            Dim sqlGew As String
            ' Sorting by Datum descending puts the newest weight in Rows(0), the only row read.
            sqlGew = "Select Gewicht from Diabetes_Gewichts_Tabelle where BenutzerLoginName = ? order by Datum desc"

            cmd = New OleDb.OleDbCommand(sqlGew, Form1.Mainform.conn)
            cmd.Parameters.Add(New OleDb.OleDbParameter("@BenutzerLoginName", UserName))
            Dim daGew As New OleDb.OleDbDataAdapter(cmd)

            ' From here on ds holds the weight table, so every personal value had to be read
            ' before this point; the first result set is no longer reachable.
            ds = New DataSet
            daGew.Fill(ds)

            ' With no weight record at all, the weight, BMI, BMI text and image are all cleared.
            If ds.Tables(0).Rows.Count > 0 Then
                Class_Labels_erstellen.lbl_Persönliche_Werte(7).Text = ds.Tables(0).Rows(0).Item("Gewicht") & " kg"

                ' The BMI needs a height above zero and a non-empty age label; otherwise the
                ' weight still shows but BMI text and image are cleared.
                If decGröße > 0 And Class_Labels_erstellen.lbl_Persönliche_Werte(6).Text <> "" Then
                    ' BMI is weight divided by the squared height, shown with two decimals: 81 kg
                    ' over 3.24 gives 25.00.
                    Class_Labels_erstellen.lbl_Persönliche_Werte(9).Text = Format(ds.Tables(0).Rows(0).Item("Gewicht") / decGröße, "###0.00")
                    ' Parsing the formatted text back with CType rounds to the nearest integer,
                    ' halves to the even neighbour, so 24.50 becomes 24 and 25.50 becomes 26; the
                    ' bands below test this rounded value, not the shown decimals.
                    Dim intBMI As Integer = CType(Class_Labels_erstellen.lbl_Persönliche_Werte(9).Text, Integer)
                    ' The bands 0 to 18, 19 to 25, 26 to 29, 30 to 40 and above 40 cover every
                    ' non-negative integer, so for such a value one branch sets text, image and
                    ' colour.
                    If intBMI >= 0 And intBMI <= 18 Then
                        Form1.Mainform.lblBMI_Erklärung.Text = "Untergewicht !!!"
                        ' Image 0 of ImageList2 serves both the lowest band and the 30 to 40 band.
                        Form1.Mainform.PicBox_Emotions.Image = Form1.Mainform.ImageList2.Images.Item(0)
                        Class_Labels_erstellen.lbl_Persönliche_Werte(9).ForeColor = Color.Red
                    ElseIf intBMI >= 19 And intBMI <= 25 Then
                        Form1.Mainform.lblBMI_Erklärung.Text = "Normal bis niedrig"
                        Form1.Mainform.PicBox_Emotions.Image = Form1.Mainform.ImageList2.Images.Item(1)
                        Class_Labels_erstellen.lbl_Persönliche_Werte(9).ForeColor = Color.Green
                    ElseIf intBMI >= 26 And intBMI <= 29 Then
                        Form1.Mainform.lblBMI_Erklärung.Text = "Mittelmäßig"
                        Form1.Mainform.PicBox_Emotions.Image = Form1.Mainform.ImageList2.Images.Item(2)
                        Class_Labels_erstellen.lbl_Persönliche_Werte(9).ForeColor = Color.Blue
                    ElseIf intBMI >= 30 And intBMI <= 40 Then
                        Form1.Mainform.lblBMI_Erklärung.Text = "Hoch bis sehr hoch!"
                        Form1.Mainform.PicBox_Emotions.Image = Form1.Mainform.ImageList2.Images.Item(0)
                        Class_Labels_erstellen.lbl_Persönliche_Werte(9).ForeColor = Color.Violet
                    ElseIf intBMI > 40 Then
                        Form1.Mainform.lblBMI_Erklärung.Text = "Extrem hoch !!!"
                        Form1.Mainform.PicBox_Emotions.Image = Form1.Mainform.ImageList2.Images.Item(3)
                        Class_Labels_erstellen.lbl_Persönliche_Werte(9).ForeColor = Color.Red
                    End If
                Else
                    Class_Labels_erstellen.lbl_Persönliche_Werte(9).Text = ""
                    Form1.Mainform.lblBMI_Erklärung.Text = ""
                    Form1.Mainform.PicBox_Emotions.Image = Nothing
                End If
            Else
                Class_Labels_erstellen.lbl_Persönliche_Werte(7).Text = ""
                Class_Labels_erstellen.lbl_Persönliche_Werte(9).Text = ""
                Form1.Mainform.lblBMI_Erklärung.Text = ""
                Form1.Mainform.PicBox_Emotions.Image = Nothing
            End If
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' Any failure, such as a missing row or a failed conversion, shows the full exception
            ' text; labels already written keep their new values and the rest keep their old ones.
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    '### Laborwerte - HBA1C laden: ####################################################################################
    Public Shared Sub Laborwerte_HBA1C_Daten_laden()

        Try
            ' Like the other lab subs, this reads only the newest row by Datum and appends a fixed
            ' unit to the value as stored.
            Cursor.Current = Cursors.WaitCursor
            Dim sqlHBA1C As String
            sqlHBA1C = "Select Hba1c  from Diabetes_Hba1c_Tabelle where BenutzerLoginName = ? order by Datum desc"

            cmd = New OleDb.OleDbCommand(sqlHBA1C, Form1.Mainform.conn)
            cmd.Parameters.Add(New OleDb.OleDbParameter("@BenutzerLoginName", UserName))
            ' The lab subs keep their adapter in the shared da, replacing the one from any earlier
            ' call.
            da = New OleDb.OleDbDataAdapter(cmd)
            ds = New DataSet
            da.Fill(ds)

            ' With no HbA1c record the label is cleared, so a value from an earlier load does not
            ' remain.
            If ds.Tables(0).Rows.Count > 0 Then
                ' The number is joined to the unit without formatting, using the current culture's
                ' decimal separator.
                Class_Labels_erstellen.lbl_Laborwerte_Werte(0).Text = ds.Tables(0).Rows(0).Item("Hba1c") & " %"
            Else
                Class_Labels_erstellen.lbl_Laborwerte_Werte(0).Text = ""
            End If

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    '### Laborwerte - FRUKTOSAMIN laden: ##############################################################################
    Public Shared Sub Laborwerte_Fructosamin_Daten_laden()

        Try
            Cursor.Current = Cursors.WaitCursor
            Dim sqlFructosamin As String
            sqlFructosamin = "Select Fructosamin  from Diabetes_Fructosamin_Tabelle where BenutzerLoginName = ? order by Datum desc"

            cmd = New OleDb.OleDbCommand(sqlFructosamin, Form1.Mainform.conn)
            cmd.Parameters.Add(New OleDb.OleDbParameter("@BenutzerLoginName", UserName))
            da = New OleDb.OleDbDataAdapter(cmd)

            ds = New DataSet
            da.Fill(ds)

            If ds.Tables(0).Rows.Count > 0 Then
                ' The unit text is built with Chr, which maps the code through the current ANSI
                ' code page.
                Class_Labels_erstellen.lbl_Laborwerte_Werte(1).Text = _
                ds.Tables(0).Rows(0).Item("Fructosamin") & " " & Chr(181) & "mol/l"
            Else
                Class_Labels_erstellen.lbl_Laborwerte_Werte(1).Text = ""
            End If

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    '### Laborwerte - CHOLESTERIN laden: ##############################################################################
    Public Shared Sub Laborwerte_Cholesterin_Daten_laden()

        Try
            Cursor.Current = Cursors.WaitCursor
            Dim sqlCholesterin As String
            sqlCholesterin = "Select Gesamtcholesterin from Diabetes_Cholesterin_Tabelle where BenutzerLoginName = ? order by Datum desc"

            cmd = New OleDb.OleDbCommand(sqlCholesterin, Form1.Mainform.conn)
            cmd.Parameters.Add(New OleDb.OleDbParameter("@BenutzerLoginName", UserName))
            da = New OleDb.OleDbDataAdapter(cmd)

            ds = New DataSet
            da.Fill(ds)

            If ds.Tables(0).Rows.Count > 0 Then
                ' As with the other lab values, only the newest total cholesterol is shown; older
                ' records are fetched but ignored.
                Class_Labels_erstellen.lbl_Laborwerte_Werte(2).Text = ds.Tables(0).Rows(0).Item("Gesamtcholesterin") & " mg/dl"
            Else
                Class_Labels_erstellen.lbl_Laborwerte_Werte(2).Text = ""
            End If

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    '### Laborwerte - TRIGLYCERIDE laden: ##############################################################################
    Public Shared Sub Laborwerte_Triglyceride_Daten_laden()

        Try
            Cursor.Current = Cursors.WaitCursor
            Dim sqlTriglyceride As String
            sqlTriglyceride = "Select Triglyceride from Diabetes_Triglyceride_Tabelle where BenutzerLoginName = ? order by Datum desc"

            cmd = New OleDb.OleDbCommand(sqlTriglyceride, Form1.Mainform.conn)
            cmd.Parameters.Add(New OleDb.OleDbParameter("@BenutzerLoginName", UserName))
            da = New OleDb.OleDbDataAdapter(cmd)

            ds = New DataSet
            da.Fill(ds)

            If ds.Tables(0).Rows.Count > 0 Then
                ' An empty result clears this label; values of earlier dates are never used as a
                ' fallback.
                Class_Labels_erstellen.lbl_Laborwerte_Werte(6).Text = ds.Tables(0).Rows(0).Item("Triglyceride") & " mg/dl"
            Else
                Class_Labels_erstellen.lbl_Laborwerte_Werte(6).Text = ""
            End If

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    '### Laborwerte - Kreatinin laden: ###################################################################################
    Public Shared Sub Laborwerte_Kreatinin_Daten_laden()

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim sqlKreatinin As String
            sqlKreatinin = "Select Kreatinin from Diabetes_Kreatinin_Tabelle where BenutzerLoginName = ? order by Datum desc"

            cmd = New OleDb.OleDbCommand(sqlKreatinin, Form1.Mainform.conn)
            cmd.Parameters.Add(New OleDb.OleDbParameter("@BenutzerLoginName", UserName))
            da = New OleDb.OleDbDataAdapter(cmd)

            ds = New DataSet
            da.Fill(ds)

            If ds.Tables(0).Rows.Count > 0 Then
                ' Format with 0.00 always shows two decimals, so 1.2 appears as 1.20 mg/dl.
                Class_Labels_erstellen.lbl_Laborwerte_Werte(7).Text = Format(ds.Tables(0).Rows(0).Item("Kreatinin"), "0.00") & " mg/dl"
            Else
                Class_Labels_erstellen.lbl_Laborwerte_Werte(7).Text = ""
            End If

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    '### Laborwerte - LDL/HDL Daten laden: ################################################################################
    Public Shared Sub Laborwerte_HDL_LDL_Daten_laden()

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim sqlLDL_HDL As String
            ' Both columns come from the same newest row, so the ratio never mixes values of
            ' different dates.
            sqlLDL_HDL = "Select HDL, LDL from Diabetes_HDL_LDL_Tabelle where BenutzerLoginName = ? order by Datum desc"

            cmd = New OleDb.OleDbCommand(sqlLDL_HDL, Form1.Mainform.conn)
            cmd.Parameters.Add(New OleDb.OleDbParameter("@BenutzerLoginName", UserName))
            da = New OleDb.OleDbDataAdapter(cmd)

            ds = New DataSet
            da.Fill(ds)

            If ds.Tables(0).Rows.Count > 0 Then
                ' The ratio is LDL over HDL: 130 and 50 give 2.6, which Format shows as 2.60; no
                ' unit is appended.
                Dim decLDL_HDL As Decimal = ds.Tables(0).Rows(0).Item("LDL") / ds.Tables(0).Rows(0).Item("HDL")
                Class_Labels_erstellen.lbl_Laborwerte_Werte(8).Text = Format(decLDL_HDL, "0.00")
            Else
                Class_Labels_erstellen.lbl_Laborwerte_Werte(8).Text = ""
            End If

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' An error here, for instance in the division, shows the exception text and leaves the
            ' ratio label as it was.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

End Class
