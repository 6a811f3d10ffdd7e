' Stand-in für den OLE-DB-Provider von Jet/Access (System.Data.OleDb): Jet gibt es hier nicht, die Arbeit
' übernimmt SQLite über Mono.Data.Sqlite.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter

        Private ReadOnly Befehl As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Befehl = selectCommand
        End Sub

        ''' <summary>
        ''' Füllt eine neue Tabelle des DataSets. Wie bei ADO.NET wird eine geschlossene Verbindung nur für
        ''' die Dauer des Aufrufs geöffnet.
        ''' </summary>
        Public Function Fill(ByVal dataSet As DataSet, Optional ByVal srcTable As String = "Table") As Integer
            Dim Schließen As Boolean = Befehl.Connection.State = ConnectionState.Closed
            If Schließen Then Befehl.Connection.Open()
            Try
                Using SqliteBefehl As SqliteCommand = Befehl.SqliteBefehl(), Leser As SqliteDataReader = SqliteBefehl.ExecuteReader()
                    Dim Tabelle As DataTable = dataSet.Tables.Add(srcTable)
                    Dim Deklariert(Leser.FieldCount - 1) As String
                    For i As Integer = 0 To Leser.FieldCount - 1
                        Deklariert(i) = Leser.GetDataTypeName(i)
                    Next
                    Dim Zeilen As New List(Of Object())
                    While Leser.Read()
                        Dim Werte(Leser.FieldCount - 1) As Object
                        Leser.GetValues(Werte)
                        Zeilen.Add(Werte)
                    End While
                    For i As Integer = 0 To Deklariert.Length - 1
                        Tabelle.Columns.Add(Leser.GetName(i), Spaltentyp(Deklariert(i), Zeilen, i))
                    Next
                    For Each Werte As Object() In Zeilen
                        Tabelle.Rows.Add(Werte)
                    Next
                    Return Zeilen.Count
                End Using
            Finally
                If Schließen Then Befehl.Connection.Close()
            End Try
        End Function

        ''' <summary>
        ''' Spalten kommen wie bei Jet nach ihrem deklarierten Typ zurück (DATE als Date, INTEGER als Integer);
        ''' berechnete Spalten wie avg(...) oder LDL/HDL nach ihren Werten.
        ''' </summary>
        Private Shared Function Spaltentyp(ByVal Deklariert As String, ByVal Zeilen As List(Of Object()), ByVal i As Integer) As Type
            Deklariert = Deklariert.ToUpperInvariant
            If Deklariert.StartsWith("DATE") Then Return GetType(Date)
            If Deklariert.StartsWith("INTEGER") Then Return GetType(Integer)
            If Deklariert.StartsWith("DOUBLE") Then Return GetType(Double)
            If Deklariert.StartsWith("VARCHAR") Then Return GetType(String)
            For Each Werte As Object() In Zeilen
                If TypeOf Werte(i) Is Long Then Return GetType(Integer)
                If Not IsDBNull(Werte(i)) Then Return Werte(i).GetType
            Next
            Return GetType(String)
        End Function

    End Class

End Namespace
