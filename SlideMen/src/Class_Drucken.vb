Imports System.Drawing.Printing
Imports System.Data.OleDb

Public Class Class_Drucken
Public Shared WithEvents PrintDocument1 As New Printing.PrintDocument
Public Shared strDruckString As String


Public Shared Sub printDocument1_print(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
' Offset of characters already printed; Static so it survives between PrintPage calls of one job.
Static intDruckPosition As Integer

Dim f As Font
Dim rectPrintRect As RectangleF
Dim strFormat As StringFormat
Dim tmpX As Integer
Dim tmpH, tmpW As Integer
Dim tmpY As Integer
Dim i As Integer
Dim rLinesFilled As Integer


 Try
   ' Alle Maße in Punkt, damit MeasureString in derselben Einheit misst, in der DrawString zeichnet.
   e.Graphics.PageUnit = GraphicsUnit.Point

   ’Für die druckbaren Bereiche (kein Range-Prüfung vorgesehen)
 f = New Font("Arial", 12)

 With PrintDocument1.DefaultPageSettings

    tmpH = .PaperSize.Height - .Margins.Top - .Margins.Bottom
tmpW = .PaperSize.Width - .Margins.Left - .Margins.Right
     tmpX = .Margins.Left
     tmpY = .Margins.Top

   End With

 With PrintDocument1.DefaultPageSettings

tmpW = 600


    tmpX = 4
    tmpY = 4

   End With

    ' Seitenmaße von 1/100 Zoll in Punkt (72 je Zoll):
    tmpH = tmpH * 72 \ 100
    tmpW = tmpW * 72 \ 100

    ‘Aus 90°-Seiten umkehren:
    If PrintDocument1.DefaultPageSettings.Landscape = True Then
      ' Landscape swaps the height and the width.
      i = tmpH
     tmpH = tmpW
     tmpW = i
  End If

      ‘druckbaren Bereich festlegen:
      rectPrintRect = New Drawing.RectangleF(tmpX, tmpY, tmpW, tmpH)

       ‘Neues Stringformat:
      strFormat = New StringFormat(StringFormatFlags.NoClip)

        ‘Aufgrund der vorgenommenen Randzuweisung kann ggf. ein negativer Wert hier vorliegen:

   e.Graphics.MeasureString(Mid$(strDruckString, intDruckPosition + 1), f, New SizeF(tmpW, tmpH), strFormat, i, rLinesFilled)

           ‘Text ausgeben (entspricht nach Vorlauf einer Abdruckmethode):
    e.Graphics.DrawString(Mid$(strDruckString, intDruckPosition + 1), f, Brushes.Black, rectPrintRect, strFormat)


      ' i now holds the characters MeasureString fitted on this page, so the next page starts
      ' after them; Mid$ is 1-based, hence the +1.
      intDruckPosition += i


        ' The offset returns to 0 only once all text is out, so the next job starts at the
        ' beginning.
        IF intDruckPosition < strDruckString.Length THEN e.HasMorePages = True Else e.HasMorePages = False : intDruckPosition=0
        f.Dispose()
        strFormat.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try

End Sub
End Class
