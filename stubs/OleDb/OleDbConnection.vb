' Stand-in für den OLE-DB-Provider von Jet/Access (System.Data.OleDb): Jet gibt es hier nicht, die Arbeit
' übernimmt SQLite über Mono.Data.Sqlite. Data Source der Jet-Verbindungszeichenfolge ist die SQLite-Datei;
' fehlt sie, wird sie aus Diabetes.sql neben dem Programm angelegt.
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private ReadOnly strDatei As String
        Friend Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            For Each Teil As String In connectionString.Split(";"c)
                Dim Paar() As String = Teil.Split(New Char() {"="c}, 2)
                If Paar(0).Trim.Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then strDatei = Paar(1).Trim.Replace("\", "/")
            Next
        End Sub

        ''' <summary>Die Datei, die Data Source nennt.</summary>
        Public ReadOnly Property DataSource As String
            Get
                Return strDatei
            End Get
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Sqlite Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ''' <summary>Das Schema wird vor dem Öffnen gelesen, damit ohne Diabetes.sql keine leere Datei entsteht.</summary>
        Public Sub Open()
            Dim strSchema As String = If(File.Exists(strDatei), Nothing, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Diabetes.sql")))
            Sqlite = New SqliteConnection("Data Source=" & strDatei)
            Sqlite.Open()
            If strSchema IsNot Nothing Then
                Using Schema As New SqliteCommand(strSchema, Sqlite)
                    Schema.ExecuteNonQuery()
                End Using
            End If
        End Sub

        ''' <summary>SQLite hält eine Transaktion je Verbindung; jeder Befehl auf ihr gehört dazu.</summary>
        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Sqlite.BeginTransaction())
        End Function

        ''' <summary>Schließen ohne Commit verwirft eine offene Transaktion, wie bei Jet.</summary>
        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

    End Class

    Public Class OleDbTransaction

        Private ReadOnly Transaktion As SqliteTransaction

        Friend Sub New(ByVal Transaktion As SqliteTransaction)
            Me.Transaktion = Transaktion
        End Sub

        Public Sub Commit()
            Transaktion.Commit()
        End Sub

    End Class

End Namespace
