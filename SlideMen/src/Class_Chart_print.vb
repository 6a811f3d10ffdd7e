Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Public Class Class_Chart_print
    Public Shared formImage As Bitmap
    Public Shared Landscape_print As Boolean

    ''' <summary>
    ''' Diagramm is late-bound, so any control with CreateGraphics, Width, Height,
    ''' ClientRectangle and DrawToBitmap is accepted.
    ''' </summary>
    Public Shared Sub PrintForm(ByVal Diagramm)
        Dim doc As New PrintDocument()
        AddHandler doc.PrintPage, New PrintPageEventHandler(AddressOf PrintDocument1_PrintPage)

        Try
            'Make a bitmap of the chart
            Dim gr As Graphics = Diagramm.CreateGraphics()
            ' The snapshot goes into the shared formImage, because the PrintPage handler reads it
            ' from there. It must be set before Print is called.
            If formImage IsNot Nothing Then formImage.Dispose()
            formImage = New Bitmap(Diagramm.Width, Diagramm.Height, gr)
            Diagramm.DrawToBitmap(formImage, Diagramm.ClientRectangle)
            gr.Dispose()

            doc.DocumentName = "SugarBook3-Diagramm"
            ' The orientation has to be set before Print, because the page settings are read when
            ' printing starts.
            If Landscape_print = True Then
                doc.DefaultPageSettings.Landscape = True
            Else
                doc.DefaultPageSettings.Landscape = False
            End If
            doc.Print()
        Catch ex As System.Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    Public Shared Sub PrintDocument1_PrintPage(ByVal sender As System.Object, _
    ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' Draw the snapshot on the printed page.
        e.Graphics.DrawImage(formImage, 20, 20)
    End Sub
End Class
