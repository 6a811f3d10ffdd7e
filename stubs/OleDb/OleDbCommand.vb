' Stand-in für den OLE-DB-Provider von Jet/Access (System.Data.OleDb): Jet gibt es hier nicht, die Arbeit
' übernimmt SQLite über Mono.Data.Sqlite.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand

        Private ReadOnly strSql As String
        Friend ReadOnly Connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection
        ''' <summary>Wie bei OLE DB anzugeben, solange die Verbindung eine Transaktion hat; SQLite braucht es nicht.</summary>
        Public Property Transaction As OleDbTransaction

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, Optional ByVal transaction As OleDbTransaction = Nothing)
            strSql = cmdText
            Me.Connection = connection
            Me.Transaction = transaction
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using Befehl As SqliteCommand = SqliteBefehl()
                Return Befehl.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' Der SQLite-Befehl zum Jet-SQL: ein Datumsliteral #M/d/yyyy# (Jet liest Monat zuerst) wird zu
        ''' 'yyyy-MM-dd', wie die Datumsspalten gespeichert sind. Die "?" bindet SQLite wie OLE DB nach Position.
        ''' </summary>
        Friend Function SqliteBefehl() As SqliteCommand
            Dim strSqlite As String = Regex.Replace(strSql, "#(\d{1,2})/(\d{1,2})/(\d{4})#", _
                Function(m As Match) New Date(CInt(m.Groups(3).Value), CInt(m.Groups(1).Value), CInt(m.Groups(2).Value)).ToString("\'yyyy-MM-dd\'", CultureInfo.InvariantCulture))
            Dim Befehl As New SqliteCommand(strSqlite, Connection.Sqlite)
            For Each Parameter As OleDbParameter In Parameters.Liste
                Befehl.Parameters.Add(New SqliteParameter With {.Value = Parameter.SqliteWert()})
            Next
            Return Befehl
        End Function

    End Class

End Namespace
