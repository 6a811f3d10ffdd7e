' Stand-in für den OLE-DB-Provider von Jet/Access (System.Data.OleDb): Jet gibt es hier nicht, die Arbeit
' übernimmt SQLite über Mono.Data.Sqlite.
Imports System.Globalization

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        VarChar
        VarWChar
        [Integer]
        [Double]
        [Date]
        DBDate
    End Enum

    Public Class OleDbParameter

        Public Value As Object
        Friend Typ As OleDbType = OleDbType.VarWChar

        ''' <summary>Der Name bindet nicht: OLE DB bindet die "?" nach Position.</summary>
        Public Sub New(ByVal parameterName As String, ByVal value As Object)
            Me.Value = value
        End Sub

        ''' <summary>
        ''' Der Wert für SQLite. Wie OLE DB liest er Text für Zahl- und Datumsparameter mit der aktuellen
        ''' Kultur ("12,3", "07.03.2024" unter de-DE); Datumswerte werden als 'yyyy-MM-dd' gespeichert.
        ''' </summary>
        Friend Function SqliteWert() As Object
            If Value Is Nothing OrElse IsDBNull(Value) Then Return DBNull.Value
            If Typ = OleDbType.Date OrElse Typ = OleDbType.DBDate OrElse TypeOf Value Is Date Then
                Return CDate(Value).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
            ElseIf Typ = OleDbType.Integer Then
                Return CInt(Value)
            ElseIf Typ = OleDbType.Double Then
                Return CDbl(Value)
            End If
            Return Value
        End Function

    End Class

    Public Class OleDbParameterCollection

        Friend ReadOnly Liste As New List(Of OleDbParameter)

        Public Function Add(ByVal value As OleDbParameter) As OleDbParameter
            Liste.Add(value)
            Return value
        End Function

        ''' <summary>Größe und Quellspalte braucht SQLite nicht.</summary>
        Public Function Add(ByVal parameterName As String, ByVal Typ As OleDbType, Optional ByVal size As Integer = 0, Optional ByVal sourceColumn As String = Nothing) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, Nothing) With {.Typ = Typ})
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

    End Class

End Namespace
