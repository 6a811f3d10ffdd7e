' Loads four lab-value histories of the current user from OleDb tables and plots each as a line
' chart on the main form: body weight, triglycerides, creatinine and the LDL/HDL ratio. Every
' method follows the same path. It runs a date-ordered query filtered by login name and keeps the
' filled DataSet on the main form. If no rows return, it clears the chart; otherwise it plots the
' latest five rows with date labels and a padded Y range. All four reuse the class-wide cmd, da
' and ds fields, so each call overwrites what the previous one left there.
Imports System.Data
Imports System.Data.OleDb
Imports SoftwareFX.ChartFX
Partial Public Class Class_DB_Connection
#Region "Charts"
    ''' <summary>
    ''' Plots body weight with one decimal on the Y labels and a margin of 5 above and below the
    ''' extremes.
    ''' </summary>
    Public Shared Sub Gewicht_Datenchart_laden()
        Try
            ' OleDb binds ? placeholders by position, not by name, so the parameter name added
            ' below is only a label.
            cmd = New OleDbCommand("Select Gewicht, Datum from Diabetes_Gewichts_Tabelle where BenutzerLoginName = ? Order By Datum", Form1.Mainform.conn)
            ' Concatenating with an empty string turns a Nothing user name into an empty string,
            ' so the query then compares against an empty login name instead of receiving a null
            ' parameter.
            cmd.Parameters.AddWithValue("BenutzerLoginName", Class_Daten.UserName & "")

            da = New OleDbDataAdapter(cmd)
            ds = New DataSet
            da.Fill(ds)
            ' The full result set, including rows older than the five plotted, is handed to the
            ' main form.
            Form1.Mainform.ds_temp_Gewicht = ds
            ' Only a non-empty result is drawn; the first table of the DataSet holds the query
            ' rows.
            If ds.Tables(0).Rows.Count > 0 Then
                Dim i, start As Integer

                Cursor.Current = Cursors.WaitCursor
                Form1.Mainform.Chart_Körpergewicht.ClearData(Lite.ClearDataFlag.AllData)
                Dim ChartFont As New Font(FontFamily.GenericSansSerif, 10, FontStyle.Regular, GraphicsUnit.Pixel)

                ' Shows at most the five latest readings: with 12 rows start is 7 and rows 7 to 11
                ' are plotted; with 3 rows start is 0 and all three appear. The query's date order
                ' makes the tail the newest.
                If ds.Tables(0).Rows.Count > 4 Then
                    start = ds.Tables(0).Rows.Count - 5
                Else : start = 0
                End If
                With Form1.Mainform.Chart_Körpergewicht
                    .Series(0).Color = Color.Red
                    .BorderColor = Color.Red
                    .Chart3D = False
                    ' One series with as many points as rows from start to the end, so point
                    ' indexes run from 0 to Rows.Count - start - 1.
                    .OpenData(Lite.COD.Values, 1, ds.Tables(0).Rows.Count - start)
                    .AxisY.LabelsFormat.Decimals = 1
                    For i = start To ds.Tables(0).Rows.Count - 1
                        ' Subtracting start maps table row i to chart point i - start, e.g. row 7
                        ' becomes point 0 when start is 7.
                        .Value(0, i - start) = ds.Tables(0).Rows(i).Item("Gewicht")
                    Next
                    .Series(0).Gallery = Lite.Gallery.Lines
                    .LineWidth = 2
                    ' Values are written between OpenData and CloseData; the styling below comes
                    ' after the data is closed.
                    .CloseData(Lite.COD.Values)


                    .InsideColor = Color.White
                    .BackColor = Color.WhiteSmoke
                    .PointLabelColor = Color.Black
                    .TopGap = 20
                    .AxisY.Visible = True
                    .Grid = Lite.ChartGrid.Y

                    .PointLabels = True
                    .Font = ChartFont
                    Dim dt_temp As DataTable = ds.Tables(0)
                    Dim MaximumValue, MinimumValue As Integer
                    ' MAX and MIN run over every row of the table, not only the five plotted, and
                    ' the result is converted to Integer with rounding: a maximum of 82.6 becomes
                    ' 83, a minimum of 74.4 becomes 74.
                    MaximumValue = dt_temp.Compute("MAX(Gewicht)", "")
                    MinimumValue = dt_temp.Compute("MIN(Gewicht)", "")
                    ' With those numbers the axis spans 69 to 88; since rounding moves a value by
                    ' at most 0.5, the margin of 5 keeps every reading inside the range.
                    .AxisY.Max = MaximumValue + 5
                    .AxisY.Min = MinimumValue - 5
                    For i = start To ds.Tables(0).Rows.Count - 1
                        ' Each point's legend is its date as day.month.two-digit-year, indexed the
                        ' same way as the values.
                        .Legend(i - start) = Format(ds.Tables(0).Rows(i).Item("Datum"), "dd.MM.yy")
                    Next

                    .AxisX.Title.Text = "Datum"
                    .ToolBar = False
                    dt_temp.Dispose()
                End With
            Else
                ' With no rows the chart is cleared so the line from an earlier load does not stay
                ' visible.
                Cursor.Current = Cursors.Default
                Form1.Mainform.Chart_Körpergewicht.ClearData(Lite.ClearDataFlag.AllData)
                Exit Sub
            End If
        Catch ex As Exception
            ' Shows the full exception text, stack trace included.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the weight chart for triglycerides, with whole-number Y labels and a margin of
    ''' 20.
    ''' </summary>
    Public Shared Sub Triglyceride_Datenchart_laden()
        Try
            cmd = New OleDbCommand("Select Triglyceride, Datum from Diabetes_Triglyceride_Tabelle where BenutzerLoginName = ? Order By Datum", Form1.Mainform.conn)
            cmd.Parameters.AddWithValue("BenutzerLoginName", Class_Daten.UserName & "")

            da = New OleDbDataAdapter(cmd)
            ds = New DataSet
            da.Fill(ds)
            Form1.Mainform.ds_temp_Triglyceride = ds
            If ds.Tables(0).Rows.Count > 0 Then
                Dim i, start As Integer

                Cursor.Current = Cursors.WaitCursor
                Form1.Mainform.Chart_Triglyceride.ClearData(Lite.ClearDataFlag.AllData)
                Dim ChartFont As New Font(FontFamily.GenericSansSerif, 10, FontStyle.Regular, GraphicsUnit.Pixel)

                If ds.Tables(0).Rows.Count > 4 Then
                    start = ds.Tables(0).Rows.Count - 5
                Else : start = 0
                End If
                With Form1.Mainform.Chart_Triglyceride
                    .Series(0).Color = Color.Red
                    .BorderColor = Color.Red
                    .Chart3D = False
                    .OpenData(Lite.COD.Values, 1, ds.Tables(0).Rows.Count - start)
                    .AxisY.LabelsFormat.Decimals = 0
                    For i = start To ds.Tables(0).Rows.Count - 1
                        .Value(0, i - start) = ds.Tables(0).Rows(i).Item("Triglyceride")
                    Next
                    .Series(0).Gallery = Lite.Gallery.Lines
                    .LineWidth = 2
                    .CloseData(Lite.COD.Values)


                    .InsideColor = Color.White
                    .BackColor = Color.WhiteSmoke
                    .PointLabelColor = Color.Black
                    .TopGap = 20
                    .AxisY.Visible = True
                    .Grid = Lite.ChartGrid.Y

                    .PointLabels = True
                    .Font = ChartFont
                    Dim dt_temp As DataTable = ds.Tables(0)
                    Dim MaximumValue, MinimumValue As Integer
                    MaximumValue = dt_temp.Compute("MAX(Triglyceride)", "")
                    MinimumValue = dt_temp.Compute("MIN(Triglyceride)", "")
                    ' For readings of 95 to 180 the axis runs from 75 to 200.
                    .AxisY.Max = MaximumValue + 20
                    .AxisY.Min = MinimumValue - 20
                    For i = start To ds.Tables(0).Rows.Count - 1
                        .Legend(i - start) = Format(ds.Tables(0).Rows(i).Item("Datum"), "dd.MM.yy")
                    Next
                    .AxisX.Title.Text = "Datum"
                    .ToolBar = False
                    dt_temp.Dispose()
                End With
            Else
                Cursor.Current = Cursors.Default
                Form1.Mainform.Chart_Triglyceride.ClearData(Lite.ClearDataFlag.AllData)
                Exit Sub
            End If
        Catch ex As Exception
            ' Restores the normal cursor and shows only the exception message, not the stack
            ' trace.
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps for creatinine, with a custom label format string and a margin of 1.
    ''' </summary>
    Public Shared Sub Kreatinin_Datenchart_laden()
        Try
            cmd = New OleDbCommand("Select Kreatinin, Datum from Diabetes_Kreatinin_Tabelle where BenutzerLoginName = ? Order By Datum", Form1.Mainform.conn)
            cmd.Parameters.AddWithValue("BenutzerLoginName", Class_Daten.UserName & "")

            da = New OleDbDataAdapter(cmd)
            ds = New DataSet
            da.Fill(ds)
            Form1.Mainform.ds_temp_Kreatinin = ds
            If ds.Tables(0).Rows.Count > 0 Then
                Dim i, start As Integer

                Cursor.Current = Cursors.WaitCursor
                Form1.Mainform.Chart_Kreatinin.ClearData(Lite.ClearDataFlag.AllData)
                Dim ChartFont As New Font(FontFamily.GenericSansSerif, 10, FontStyle.Regular, GraphicsUnit.Pixel)

                If ds.Tables(0).Rows.Count > 4 Then
                    start = ds.Tables(0).Rows.Count - 5
                Else : start = 0
                End If
                With Form1.Mainform.Chart_Kreatinin
                    .Series(0).Color = Color.Red
                    .BorderColor = Color.Red
                    .Chart3D = False
                    .OpenData(Lite.COD.Values, 1, ds.Tables(0).Rows.Count - start)
                    .AxisY.LabelsFormat.CustomFormat = "#0.00;"
                    .AxisY.LabelsFormat.Decimals = 1
                    For i = start To ds.Tables(0).Rows.Count - 1
                        .Value(0, i - start) = ds.Tables(0).Rows(i).Item("Kreatinin")
                    Next
                    .Series(0).Gallery = Lite.Gallery.Lines
                    .LineWidth = 2
                    .CloseData(Lite.COD.Values)


                    .InsideColor = Color.White
                    .BackColor = Color.WhiteSmoke
                    .PointLabelColor = Color.Black
                    .TopGap = 20
                    .AxisY.Visible = True
                    .Grid = Lite.ChartGrid.Y

                    .PointLabels = True
                    .Font = ChartFont
                    Dim dt_temp As DataTable = ds.Tables(0)
                    Dim MaximumValue, MinimumValue As Integer
                    MaximumValue = dt_temp.Compute("MAX(Kreatinin)", "")
                    MinimumValue = dt_temp.Compute("MIN(Kreatinin)", "")
                    ' Values here are small, so the Integer rounding matters: readings of 0.8 to
                    ' 1.4 give MIN 1 and MAX 1, and the axis spans 0 to 2.
                    .AxisY.Max = MaximumValue + 1
                    .AxisY.Min = MinimumValue - 1
                    For i = start To ds.Tables(0).Rows.Count - 1
                        .Legend(i - start) = Format(ds.Tables(0).Rows(i).Item("Datum"), "dd.MM.yy")
                    Next
                    .AxisX.Title.Text = "Datum"
                    .ToolBar = False
                    dt_temp.Dispose()
                End With
            Else
                Cursor.Current = Cursors.Default
                Form1.Mainform.Chart_Kreatinin.ClearData(Lite.ClearDataFlag.AllData)
                Exit Sub
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps for the LDL/HDL ratio, which the SQL computes per row and names Faktor.
    ''' </summary>
    Public Shared Sub LDL_HDL_Faktor_Datenchart_laden()
        Try
            ' Example: LDL 130 with HDL 50 gives a Faktor of 2.6 for that row.
            cmd = New OleDbCommand("Select LDL/HDL as Faktor, Datum from Diabetes_HDL_LDL_Tabelle where BenutzerLoginName = ? Order By Datum", Form1.Mainform.conn)
            cmd.Parameters.AddWithValue("BenutzerLoginName", Class_Daten.UserName & "")

            da = New OleDbDataAdapter(cmd)
            ds = New DataSet
            da.Fill(ds)
            Form1.Mainform.ds_temp_LDL_HDL_Faktor = ds
            If ds.Tables(0).Rows.Count > 0 Then
                Dim i, start As Integer

                Cursor.Current = Cursors.WaitCursor
                Form1.Mainform.Chart_LDL_HDL.ClearData(Lite.ClearDataFlag.AllData)
                Dim ChartFont As New Font(FontFamily.GenericSansSerif, 10, FontStyle.Regular, GraphicsUnit.Pixel)

                If ds.Tables(0).Rows.Count > 4 Then
                    start = ds.Tables(0).Rows.Count - 5
                Else : start = 0
                End If
                With Form1.Mainform.Chart_LDL_HDL
                    .Series(0).Color = Color.Red
                    .BorderColor = Color.Red
                    .Chart3D = False
                    .OpenData(Lite.COD.Values, 1, ds.Tables(0).Rows.Count - start)
                    .AxisY.LabelsFormat.CustomFormat = "#0.00;"
                    .AxisY.LabelsFormat.Decimals = 1
                    For i = start To ds.Tables(0).Rows.Count - 1
                        .Value(0, i - start) = ds.Tables(0).Rows(i).Item("Faktor")
                    Next
                    .Series(0).Gallery = Lite.Gallery.Lines
                    .LineWidth = 2
                    .CloseData(Lite.COD.Values)


                    .InsideColor = Color.White
                    .BackColor = Color.WhiteSmoke
                    .PointLabelColor = Color.Black
                    .TopGap = 20
                    .AxisY.Visible = True
                    .Grid = Lite.ChartGrid.Y

                    .PointLabels = True
                    .Font = ChartFont
                    Dim dt_temp As DataTable = ds.Tables(0)
                    Dim MaximumValue, MinimumValue As Integer
                    ' Compute refers to the alias Faktor, the column name the DataSet received
                    ' from the query.
                    MaximumValue = dt_temp.Compute("MAX(Faktor)", "")
                    MinimumValue = dt_temp.Compute("MIN(Faktor)", "")
                    ' A ratio range of 2.6 to 3.4 rounds to 3 and 3, giving an axis from 2 to 4.
                    .AxisY.Max = MaximumValue + 1
                    .AxisY.Min = MinimumValue - 1
                    For i = start To ds.Tables(0).Rows.Count - 1
                        .Legend(i - start) = Format(ds.Tables(0).Rows(i).Item("Datum"), "dd.MM.yy")
                    Next
                    .AxisX.Title.Text = "Datum"
                    .ToolBar = False
                    dt_temp.Dispose()
                End With
            Else
                Cursor.Current = Cursors.Default
                Form1.Mainform.Chart_LDL_HDL.ClearData(Lite.ClearDataFlag.AllData)
                Exit Sub
            End If
        Catch ex As Exception
            ' Restores the default cursor before reporting the error.
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
#End Region
End Class
