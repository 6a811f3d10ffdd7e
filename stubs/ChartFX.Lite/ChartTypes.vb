' Stand-in for the ChartFX Lite chart control, which cannot be had here: the axis, title, label
' format and series objects and the enums of the chart, with only the members that SlideMen uses.

Namespace SoftwareFX.ChartFX.Lite

    ''' <summary>What ClearData empties. Every flag clears the values, the X legends and the
    ''' series legend texts and sets the Y range back to automatic; the callers always fill the
    ''' chart anew after it (Tagesprofil passes the flag as a number).</summary>
    Public Enum ClearDataFlag
        Data = 1
        DataOnly = 2
        Values = 3
        AllData = 4
    End Enum

    Public Enum COD
        Values = 1
    End Enum

    ''' <summary>How a series is drawn. Any value other than Lines is drawn as bars (the print
    ''' form also assigns the numbers 1 and 4).</summary>
    Public Enum Gallery
        Lines = 1
        Bar = 2
        Bars = 3
    End Enum

    Public Enum Stacked
        No = 0
        None = 0
        Normal = 1
    End Enum

    ''' <summary>All three names stand for the horizontal grid lines at the Y labels; 0 draws
    ''' no grid.</summary>
    Public Enum ChartGrid
        Horz = 1
        Horizontal = 1
        Y = 1
    End Enum

    Public Class Title
        Public Property Text As String = ""
    End Class

    ''' <summary>A CustomFormat wins; without one the labels show Decimals places.</summary>
    Public Class LabelsFormat
        Public Property CustomFormat As String = ""
        Public Property Decimals As Integer

        Friend Function Formatieren(ByVal Wert As Double) As String
            If CustomFormat <> "" Then Return Wert.ToString(CustomFormat)
            Return Wert.ToString("N" & Decimals)
        End Function

        ''' <summary>The decimal places the labels show.</summary>
        Friend Function Stellen() As Integer
            If CustomFormat = "" Then Return Decimals
            Dim teil As String = CustomFormat.Split(";"c)(0)
            If Not teil.Contains(".") Then Return 0
            Return teil.Substring(teil.IndexOf(".") + 1).Count(Function(z) z = "0"c OrElse z = "#"c)
        End Function
    End Class

    Public Class Axis
        Private mMin As Double?
        Private mMax As Double?

        Public Property Visible As Boolean = True
        Public ReadOnly Property Title As New Title
        Public ReadOnly Property LabelsFormat As New LabelsFormat

        Public Property Min As Double
            Get
                Return mMin.GetValueOrDefault()
            End Get
            Set(ByVal Wert As Double)
                mMin = Wert
            End Set
        End Property

        Public Property Max As Double
            Get
                Return mMax.GetValueOrDefault()
            End Get
            Set(ByVal Wert As Double)
                mMax = Wert
            End Set
        End Property

        ''' <summary>The range to draw: Min and Max where they are set, else the data's own.</summary>
        Friend Function Bereich(ByVal DatenMin As Double, ByVal DatenMax As Double) As Double()
            Dim unten As Double = If(mMin, Math.Min(0, DatenMin))
            Dim oben As Double = If(mMax, DatenMax)
            If oben <= unten Then oben = unten + 1
            Return New Double() {unten, oben}
        End Function

        Friend Sub BereichZurücksetzen()
            mMin = Nothing
            mMax = Nothing
        End Sub
    End Class

    Public Class ChartSeries
        Public Property Color As Color
        Public Property Gallery As Gallery = Gallery.Lines
    End Class

End Namespace
