' Stand-in for the ChartFX Lite chart control, which cannot be had here. It holds only the members
' that SlideMen calls and draws the data itself: lines or bars (stacked when asked), the Y axis
' with its labels and grid, the X legends, point labels, axis titles and the series legend box.
' Chart3D and ToolBar are kept as settings and not drawn.

Namespace SoftwareFX.ChartFX.Lite

    Public Class Chart
        Inherits Control

        Private Shared ReadOnly Farben() As Color = {Color.Red, Color.Blue, Color.Green, Color.Orange, Color.Purple, Color.Gray}

        ' Values per series; points never written stay NaN and are not drawn.
        Private ReadOnly mWerte As New List(Of List(Of Double))
        Private ReadOnly mLegenden As New List(Of String)
        Private ReadOnly mSerienLegenden As New List(Of String)
        Private ReadOnly mSerien As New List(Of ChartSeries)

        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public Property SerLegBox As Boolean
        Public Property Chart3D As Boolean
        Public Property PointLabels As Boolean
        Public Property PointLabelColor As Color = Color.Black
        Public Property Stacked As Stacked
        Public Property Border As Boolean = True
        Public Property BorderColor As Color = Color.Black
        Public Property InsideColor As Color = Color.White
        Public Property LineWidth As Integer = 1
        Public Property TopGap As Integer = 10
        Public Property Grid As ChartGrid
        Public Property ToolBar As Boolean

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        End Sub

        ''' <summary>
        ''' Flag is ignored in this stub, so values, X legends and series legends are all cleared
        ''' and the Y range is reset on every call. In ChartFX, the flag chooses which of these are
        ''' cleared.
        ''' </summary>
        Public Sub ClearData(ByVal Flag As ClearDataFlag)
            mWerte.Clear()
            mLegenden.Clear()
            mSerienLegenden.Clear()
            AxisY.BereichZurücksetzen()
            Invalidate()
        End Sub

        ''' <summary>Starts new values for the given series and points. Callers may write past
        ''' both counts; the storage grows as they write.</summary>
        Public Sub OpenData(ByVal Art As COD, ByVal Serien As Integer, ByVal Punkte As Integer)
            ' Art is ignored in this stub, so each call discards every series and opens fresh Y
            ' values. In ChartFX, the COD argument picks which kind of data is opened.
            mWerte.Clear()
            For s As Integer = 1 To Serien
                mWerte.Add(New List(Of Double)(Linq.Enumerable.Repeat(Double.NaN, Math.Max(0, Punkte))))
            Next
        End Sub

        Public Sub CloseData(ByVal Art As COD)
            Invalidate()
        End Sub

        Public Property Value(ByVal Serie As Integer, ByVal Punkt As Integer) As Double
            Get
                Return If(Serie < mWerte.Count, Lesen(mWerte(Serie), Punkt, Double.NaN), Double.NaN)
            End Get
            Set(ByVal Wert As Double)
                Setzen(Eintrag(mWerte, Serie, Function() New List(Of Double)), Punkt, Wert, Double.NaN)
            End Set
        End Property

        ''' <summary>The X label of a point.</summary>
        Public Property Legend(ByVal Punkt As Integer) As String
            Get
                Return Lesen(mLegenden, Punkt, "")
            End Get
            Set(ByVal Text As String)
                Setzen(mLegenden, Punkt, Text, "")
            End Set
        End Property

        ''' <summary>The text of a series in the legend box.</summary>
        Public Property SerLeg(ByVal Serie As Integer) As String
            Get
                Return Lesen(mSerienLegenden, Serie, "")
            End Get
            Set(ByVal Text As String)
                Setzen(mSerienLegenden, Serie, Text, "")
            End Set
        End Property

        Public ReadOnly Property Series(ByVal Serie As Integer) As ChartSeries
            Get
                Return Eintrag(mSerien, Serie, Function() New ChartSeries With {.Color = Farben(mSerien.Count Mod Farben.Length)})
            End Get
        End Property

        ''' <summary>The entry at Index, the list grown with new entries up to it.</summary>
        Private Shared Function Eintrag(Of T)(ByVal Liste As List(Of T), ByVal Index As Integer, ByVal Neu As Func(Of T)) As T
            While Liste.Count <= Index
                Liste.Add(Neu())
            End While
            Return Liste(Index)
        End Function

        Private Shared Sub Setzen(Of T)(ByVal Liste As List(Of T), ByVal Index As Integer, ByVal Wert As T, ByVal Leer As T)
            Eintrag(Liste, Index, Function() Leer)
            Liste(Index) = Wert
        End Sub

        Private Shared Function Lesen(Of T)(ByVal Liste As List(Of T), ByVal Index As Integer, ByVal Leer As T) As T
            Return If(Index >= 0 AndAlso Index < Liste.Count, Liste(Index), Leer)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            Dim zeile As Integer = Font.Height
            Dim punkte As Integer = mLegenden.Count
            For Each werte In mWerte
                punkte = Math.Max(punkte, werte.Count)
            Next
            Dim balken As New List(Of Integer)
            For s As Integer = 0 To mWerte.Count - 1
                If Series(s).Gallery <> Gallery.Lines Then balken.Add(s)
            Next
            Dim gestapelt As Boolean = Stacked = Stacked.Normal AndAlso balken.Count > 1

            ' Y range and its labels
            Dim datenMin As Double = Double.MaxValue, datenMax As Double = Double.MinValue
            For p As Integer = 0 To punkte - 1
                Dim summe As Double = 0
                For s As Integer = 0 To mWerte.Count - 1
                    Dim v As Double = Value(s, p)
                    If Double.IsNaN(v) Then Continue For
                    If gestapelt AndAlso balken.Contains(s) Then summe += v : v = summe
                    datenMin = Math.Min(datenMin, v)
                    datenMax = Math.Max(datenMax, v)
                Next
            Next
            If datenMax < datenMin Then datenMin = 0 : datenMax = 0
            Dim bereich() As Double = AxisY.Bereich(datenMin, datenMax)
            Dim unten As Double = bereich(0), oben As Double = bereich(1)
            ' A label step of 1, 2 or 5 times a power of ten, giving about five labels
            Dim roh As Double = (oben - unten) / 5
            Dim zehner As Double = Math.Pow(10, Math.Floor(Math.Log10(roh)))
            Dim schritt As Double = zehner * 10
            For Each faktor As Double In {1, 2, 5}
                If zehner * faktor >= roh Then schritt = zehner * faktor : Exit For
            Next
            schritt = Math.Max(schritt, Math.Pow(10, -AxisY.LabelsFormat.Stellen()))
            Dim ticks As New List(Of Double)
            Dim tick As Double = Math.Ceiling(unten / schritt) * schritt
            While tick <= oben + schritt / 1000
                ticks.Add(tick)
                tick += schritt
            End While
            Dim labelBreite As Single = 0
            For Each t As Double In ticks
                labelBreite = Math.Max(labelBreite, g.MeasureString(AxisY.LabelsFormat.Formatieren(t), Font).Width)
            Next

            ' Legend box entries and the plot area
            Dim einträge As New List(Of Integer)
            Dim boxBreite As Single = 0
            If SerLegBox Then
                For s As Integer = 0 To mSerienLegenden.Count - 1
                    If mSerienLegenden(s).Trim() = "" Then Continue For
                    einträge.Add(s)
                    boxBreite = Math.Max(boxBreite, g.MeasureString(mSerienLegenden(s).Trim(), Font).Width + zeile + 12)
                Next
            End If
            Dim links As Single = 8 + If(AxisY.Title.Text <> "", zeile + 4, 0) + If(AxisY.Visible, labelBreite + 4, 0)
            Dim rechts As Single = Width - 12 - If(einträge.Count > 0, boxBreite + 8, 0)
            Dim plot As New RectangleF(links, TopGap, Math.Max(1, rechts - links),
                                       Math.Max(1, Height - TopGap - 8 - zeile - If(AxisX.Title.Text <> "", zeile + 4, 0)))
            Dim yPos = Function(v As Double) CSng(plot.Bottom - (v - unten) / (oben - unten) * plot.Height)
            Using b As New SolidBrush(InsideColor)
                g.FillRectangle(b, plot)
            End Using

            Dim mitte As New StringFormat With {.Alignment = StringAlignment.Center}
            ' A title wider than the chart starts at its left edge and is cut at the right
            Dim titel = Function(text As String) New StringFormat(StringFormatFlags.NoWrap) With {
                .Alignment = If(g.MeasureString(text, Font).Width > Width, StringAlignment.Near, StringAlignment.Center)}
            Using textPinsel As New SolidBrush(ForeColor), gitter As New Pen(Color.LightGray)
                For Each t As Double In ticks
                    Dim y As Single = yPos(t)
                    If Grid <> 0 Then g.DrawLine(gitter, plot.Left, y, plot.Right, y)
                    If AxisY.Visible Then
                        Dim text As String = AxisY.LabelsFormat.Formatieren(t)
                        g.DrawString(text, Font, textPinsel, plot.Left - 4 - g.MeasureString(text, Font).Width, y - zeile / 2)
                    End If
                Next
                g.DrawRectangle(Pens.Gray, plot.X, plot.Y, plot.Width, plot.Height)

                ' X legends, left out where they would run into the one before
                Dim breite As Single = plot.Width / Math.Max(1, punkte)
                Dim frei As Single = plot.Left
                For p As Integer = 0 To mLegenden.Count - 1
                    Dim größe As SizeF = g.MeasureString(mLegenden(p), Font)
                    Dim x As Single = plot.Left + breite * (p + 0.5F)
                    If x - größe.Width / 2 < frei Then Continue For
                    g.DrawString(mLegenden(p), Font, textPinsel, x, plot.Bottom + 4, mitte)
                    frei = x + größe.Width / 2 + 4
                Next

                ' Axis titles
                g.DrawString(AxisX.Title.Text, Font, textPinsel, New RectangleF(0, plot.Bottom + zeile + 8, Width, zeile + 2), titel(AxisX.Title.Text))
                Dim zustand = g.Save()
                g.TranslateTransform(6, plot.Top + plot.Height / 2)
                g.RotateTransform(-90)
                g.DrawString(AxisY.Title.Text, Font, textPinsel, New RectangleF(-Height / 2, 0, Height, zeile + 2), titel(AxisY.Title.Text))
                g.Restore(zustand)

                ' Series: bars from 0 (cut at the plot's edge) side by side or stacked, lines with a
                ' dot on each point
                Dim balkenBreite As Single = breite * 0.8F / If(gestapelt, 1, Math.Max(1, balken.Count))
                ' Point labels sit above a point or bar, inside a stacked part
                Dim beschriftungen As New List(Of Tuple(Of Double, PointF))
                Dim beschriften = Sub(v As Double, x As Single, y As Single, textOben As Single)
                                      If y >= plot.Top - 1 AndAlso y <= plot.Bottom + 1 Then beschriftungen.Add(Tuple.Create(v, New PointF(x, textOben)))
                                  End Sub
                g.SetClip(plot)
                For p As Integer = 0 To punkte - 1
                    Dim summe As Double = 0
                    For s As Integer = 0 To mWerte.Count - 1
                        Dim v As Double = Value(s, p)
                        Dim x As Single = plot.Left + breite * (p + 0.5F)
                        If Double.IsNaN(v) Then Continue For
                        If balken.Contains(s) Then
                            Dim von As Double = If(gestapelt, summe, 0)
                            Dim bis As Double = von + v
                            If gestapelt Then summe = bis
                            Dim links1 As Single = x - breite * 0.4F + If(gestapelt, 0, balken.IndexOf(s) * balkenBreite)
                            Dim y1 As Single = Math.Min(yPos(von), yPos(bis)), y2 As Single = Math.Max(yPos(von), yPos(bis))
                            If y2 - y1 < 0.5F Then Continue For
                            Using b As New SolidBrush(Series(s).Color)
                                g.FillRectangle(b, links1, y1, balkenBreite, y2 - y1)
                            End Using
                            g.DrawRectangle(Pens.DimGray, links1, y1, balkenBreite, y2 - y1)
                            beschriften(v, links1 + balkenBreite / 2, yPos(bis), If(gestapelt, (y1 + y2 - zeile) / 2, y1 - zeile - 2))
                        Else
                            Dim vorher As Double = If(p > 0, Value(s, p - 1), Double.NaN)
                            Using stift As New Pen(Series(s).Color, LineWidth), b As New SolidBrush(Series(s).Color)
                                If Not Double.IsNaN(vorher) Then
                                    g.DrawLine(stift, x - breite, yPos(vorher), x, yPos(v))
                                End If
                                g.FillEllipse(b, x - 3, yPos(v) - 3, 6, 6)
                            End Using
                            beschriften(v, x, yPos(v), yPos(v) - zeile - 2)
                        End If
                    Next
                Next
                g.ResetClip()

                If PointLabels Then
                    Using b As New SolidBrush(PointLabelColor)
                        For Each beschriftung In beschriftungen
                            Dim ort As PointF = beschriftung.Item2
                            g.DrawString(AxisY.LabelsFormat.Formatieren(beschriftung.Item1), Font, b, ort.X, Math.Max(0, ort.Y), mitte)
                        Next
                    End Using
                End If

                ' Series legend box
                If einträge.Count > 0 Then
                    Dim box As New RectangleF(rechts + 8, plot.Top, boxBreite, einträge.Count * (zeile + 4) + 4)
                    g.FillRectangle(Brushes.White, box)
                    g.DrawRectangle(Pens.Gray, box.X, box.Y, box.Width, box.Height)
                    For i As Integer = 0 To einträge.Count - 1
                        Dim y As Single = box.Top + 4 + i * (zeile + 4)
                        Using b As New SolidBrush(Series(einträge(i)).Color)
                            g.FillRectangle(b, box.Left + 4, y + 2, zeile - 4, zeile - 4)
                        End Using
                        g.DrawString(mSerienLegenden(einträge(i)).Trim(), Font, textPinsel, box.Left + zeile + 6, y)
                    Next
                End If
            End Using

            If Border Then
                Using stift As New Pen(BorderColor)
                    g.DrawRectangle(stift, 0, 0, Width - 1, Height - 1)
                End Using
            End If
        End Sub

    End Class

End Namespace
