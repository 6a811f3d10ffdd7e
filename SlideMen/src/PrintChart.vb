' Builds a line chart from the first table of the form's DataSet, lays it out on the form and
' prints a picture of the form as one page. Loading the form shows and paints it, then
' Datenchart_laden fills Chart1 and calls PrintForm. PrintForm captures the controls into
' formImage through the recursive Zeichnen. If the user confirms the print dialog, the PrintPage
' handler draws formImage and closes the form; cancelling also closes it. The caller must set the
' public fields before the form loads, because loading reads them.
Imports System.Drawing.Printing
Imports System.Threading
Imports SoftwareFX.ChartFX.Lite

Public Class PrintChart
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Filled by PrintForm and read by the PrintPage handler, so a page can only be printed after a
    ''' capture.
    ''' </summary>
    Private formImage As Bitmap

    ''' <summary>
    ''' Only Tables(0) is read. Its TableName selects the series count, the label decimals and the
    ''' axis margins, and its rows must hold a Datum column as well as the fields named below.
    ''' </summary>
    Public ds As New DataSet
    Public Auswahl As Integer
    Public strNameDaten As String
    Public strFeldname_1 As String
    Public strFeldname_2 As String
    ''' <summary>
    ''' Number of leading rows to skip: only rows from this index to the end become chart points.
    ''' </summary>
    Public intCountDatenmenge As Integer
    ''' <summary>
    ''' Adds a third series, read from a Puls column, but only when the table is the blood pressure
    ''' table.
    ''' </summary>
    Public bolPuls As Boolean

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub

    Private Sub PrintChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is shown and painted before its controls are drawn into the print image.
        Me.Show()
        Me.Refresh()

        Label26.Text = "Dieser SugarBook Ausdruck wurde am " & System.DateTime.Now.ToLongDateString & " um " & System.DateTime.Now.ToShortTimeString & " Uhr erstellt"

        ' StandardPrintController prints without the status dialog that the default controller
        ' shows.
        Me.PrintDocument1.PrintController = New Printing.StandardPrintController()
        Datenchart_laden()
    End Sub
    Public Sub Datenchart_laden()

        'Das Datenchart laden
        Try

            ' With an empty table nothing is drawn or printed, and the form stays open.
            If Me.ds.Tables(0).Rows.Count > 0 Then

                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Chart1.ClearData(ClearDataFlag.Data)
                Dim f As New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold, GraphicsUnit.Pixel)

                With Chart1

                    If Me.ds.Tables(0).TableName = "Diabetes_Blutdruck_Tabelle" Then
                        .Series(0).Color = Color.Red
                        .Series(1).Color = Color.Blue
                        .Series(0).Gallery = Gallery.Lines
                        .SerLeg(0) = "Systolisch" & vbTab
                        .Series(1).Gallery = Gallery.Lines
                        .SerLeg(1) = "Diastolisch" & vbTab


                        If bolPuls = True Then
                            .Series(2).Gallery = Gallery.Lines
                            .SerLeg(2) = "Puls" & vbTab
                        End If

                        .SerLegBox = True

                    Else
                        .Series(0).Color = Color.Red
                        .Series(0).Gallery = Gallery.Lines
                        .SerLegBox = False

                    End If

                    .Chart3D = False
                    ' The series count is 3 for Blutdruck with pulse, 2 without pulse and 1
                    ' otherwise. The point count leaves out the skipped rows: 10 rows with
                    ' intCountDatenmenge 3 give 7 points, so row 3 becomes point 0 and row 9
                    ' becomes point 6.
                    .OpenData(COD.Values, If(Me.ds.Tables(0).TableName = "Diabetes_Blutdruck_Tabelle", If(bolPuls, 3, 2), 1), Me.ds.Tables(0).Rows.Count - Me.intCountDatenmenge)

                    Dim i As Integer

                    ' Y labels get 0 decimals for the Blutdruck, Cholesterin, Fructosamin and
                    ' Triglyceride tables, 2 for Kreatinin and HDL_LDL, and 1 for all others.
                    If Me.ds.Tables(0).TableName = "Diabetes_Blutdruck_Tabelle" Or Me.ds.Tables(0).TableName = "Diabetes_Cholesterin_Tabelle" Or _
                        Me.ds.Tables(0).TableName = "Diabetes_Fructosamin_Tabelle" Or Me.ds.Tables(0).TableName = "Diabetes_Triglyceride_Tabelle" Then
                        .AxisY.LabelsFormat.Decimals = 0
                    Else
                        If Me.ds.Tables(0).TableName = "Diabetes_Kreatinin_Tabelle" Or Me.ds.Tables(0).TableName = "Diabetes_HDL_LDL_Tabelle" Then
                            .AxisY.LabelsFormat.Decimals = 2
                        Else
                            .AxisY.LabelsFormat.Decimals = 1
                        End If
                    End If

                    'Absteigend alt-neu
                    For i = Me.intCountDatenmenge To Me.ds.Tables(0).Rows.Count - 1

                        If Me.ds.Tables(0).TableName = "Diabetes_Blutdruck_Tabelle" Then

                            ' In the blood pressure table, strFeldname_1 feeds series 0 and
                            ' strFeldname_2 feeds series 1.
                            .Value(0, i - Me.intCountDatenmenge) = Me.ds.Tables(0).Rows(i)(Me.strFeldname_1)
                            .Value(1, i - Me.intCountDatenmenge) = Me.ds.Tables(0).Rows(i)(Me.strFeldname_2)

                            If bolPuls = True Then
                                If IsDBNull(Me.ds.Tables(0).Rows(i)("Puls")) = False Then
                                    .Value(2, i - Me.intCountDatenmenge) = Me.ds.Tables(0).Rows(i)("Puls")
                                Else
                                    ' A missing pulse is plotted as 0, and the gallery of the
                                    ' pulse series is switched.
                                    .Value(2, i - Me.intCountDatenmenge) = 0
                                    .Series(2).Gallery = 4
                                End If
                            End If

                        Else
                            If Me.ds.Tables(0).TableName = "Diabetes_HDL_LDL_Tabelle" Then
                                ' The HDL_LDL table always plots its Faktor column, whatever
                                ' strFeldname_1 holds.
                                .Value(0, i - Me.intCountDatenmenge) = Me.ds.Tables(0).Rows(i)("Faktor")

                            Else
                                .Value(0, i - Me.intCountDatenmenge) = Me.ds.Tables(0).Rows(i)(Me.strFeldname_1)
                            End If
                        End If
                    Next

                    .LineWidth = 2
                    ' Values are written between OpenData and CloseData, and CloseData commits
                    ' them before the styling below.
                    .CloseData(COD.Values)
                    .InsideColor = Color.White
                    .BackColor = Color.WhiteSmoke

                    .PointLabelColor = Color.Black
                    .AxisY.Visible = True

                    .Font = f

                    .TopGap = 20

                    Dim dt As DataTable
                    Dim Max1 As Integer
                    Dim Min1 As Integer

                    dt = Me.ds.Tables(0)
                    If Me.ds.Tables(0).TableName = "Diabetes_HDL_LDL_Tabelle" Then
                        ' Compute with an empty filter covers every row, including rows skipped by
                        ' intCountDatenmenge, so the axis range can be wider than the plotted
                        ' points.
                        Max1 = dt.Compute("MAX(Faktor)", "")
                    Else
                        Max1 = dt.Compute("MAX(" & Me.strFeldname_1 & ")", "")
                    End If

                    ' For blood pressure the range runs from the second field's minimum to the
                    ' first field's maximum, so both series fit.
                    If Me.ds.Tables(0).TableName = "Diabetes_Blutdruck_Tabelle" Then
                        Min1 = dt.Compute("MIN(" & Me.strFeldname_2 & ")", "")
                    Else
                        If Me.ds.Tables(0).TableName = "Diabetes_HDL_LDL_Tabelle" Then
                            Min1 = dt.Compute("MIN(Faktor)", "")
                        Else
                            Min1 = dt.Compute("MIN(" & Me.strFeldname_1 & ")", "")
                        End If
                    End If

                    ' The margin is 20 for Blutdruck and Cholesterin and 1 otherwise. For example,
                    ' a maximum of 160 and a minimum of 70 give an axis from 50 to 180.
                    If Me.ds.Tables(0).TableName = "Diabetes_Blutdruck_Tabelle" Or Me.ds.Tables(0).TableName = "Diabetes_Cholesterin_Tabelle" Then
                        .AxisY.Max = Max1 + 20
                        .AxisY.Min = Min1 - 20
                    Else
                        .AxisY.Max = Max1 + 1
                        .AxisY.Min = Min1 - 1
                    End If

                    Dim x As Integer

                    For x = Me.intCountDatenmenge To Me.ds.Tables(0).Rows.Count - 1

                        ' X labels come from Datum, formatted as dd.MM.yy, and use the same offset
                        ' as the values, so label k sits under point k.
                        .Legend(x - Me.intCountDatenmenge) = Format(Me.ds.Tables(0).Rows(x)("Datum"), "dd.MM.yy")
                    Next

                    .AxisY.Title.Text = Me.strNameDaten
                    .AxisX.Title.Text = "Datum der Messung"

                    .ToolBar = False

                    dt.Dispose()
                End With

            Else
                Windows.Forms.Cursor.Current = Cursors.Default
                Me.Chart1.ClearData(ClearDataFlag.Data)
                Exit Sub

            End If

            ' The page is drawn from the form's controls, so every control must be painted before the
            ' capture.
            Me.Label17.Visible = True
            Me.Label17.Refresh()
            Me.GroupBox1.Refresh()
            Me.GroupBox2.Refresh()
            Me.Refresh()
            Threading.Thread.Sleep(1)
            Call PrintForm()
        Catch ex As Exception
            ' Any failure, such as a missing column, shows the full exception text and leaves the
            ' form open without printing.
            Windows.Forms.Cursor.Current = Cursors.Default
            MessageBox.Show(ex.ToString)
        End Try

    End Sub
    Public Sub PrintForm()

        Dim g As Graphics

        Try

            g = Me.CreateGraphics()
            ' The Graphics only gives the bitmap the screen resolution. The bitmap spans the whole
            ' window, while drawing starts with the client rectangle at its top-left corner.
            formImage = New Bitmap(Me.Width, Me.Height, g)

            Zeichnen(Me, Me.ClientRectangle)

            g.Dispose()

            Dim pdiag As New PrintDialog
            pdiag.Document = PrintDocument1

            ' Print raises PrintPage, which closes the form; cancelling closes it here.
            If pdiag.ShowDialog = Windows.Forms.DialogResult.OK Then
                PrintDocument1.Print()

            Else
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try


    End Sub
    ''' <summary>
    ''' Draws a control and, front ones last, its visible children into formImage; DrawToBitmap
    ''' alone leaves the children out under Mono.
    ''' </summary>
    Private Sub Zeichnen(ByVal Element As Control, ByVal Bereich As Rectangle)
        Element.DrawToBitmap(formImage, Bereich)
        For i As Integer = Element.Controls.Count - 1 To 0 Step -1
            Dim Kind As Control = Element.Controls(i)
            ' A child's rectangle is its own position offset by its parent's. For example, a label
            ' at (10, 30) inside a group box drawn at (100, 50) lands at (110, 80).
            If Kind.Visible Then Zeichnen(Kind, New Rectangle(Bereich.X + Kind.Left, Bereich.Y + Kind.Top, Kind.Width, Kind.Height))
        Next
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The image is drawn 20 units in from the page origin. HasMorePages stays false, so only
        ' one page prints, and the form closes after it.
        e.Graphics.DrawImage(formImage, 20, 20)
        Me.Close()
    End Sub
End Class
