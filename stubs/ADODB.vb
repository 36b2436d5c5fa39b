' Stand-in for ADO (ADODB) over an Access/Jet database, which can't be had here.
' It hands the work on to SQLite through Mono.Data.Sqlite: the Data Source file of the Jet
' connection string is opened as an SQLite database. A SELECT fills the rows of the recordset,
' any other statement runs at once. Jet's "DELETE * FROM" is taken as it stands; table and
' column names match without regard to case, as Jet's do (the schema gives text columns
' COLLATE NOCASE so that comparisons do too).
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.ADODB

    Public Class Connection
        Public Property ConnectionString As String
        Friend Sqlite As SqliteConnection

        Public Sub Open()
            Dim sorgente As Match = Regex.Match(ConnectionString, "Data Source\s*=\s*(?:'((?:[^']|'')*)'|([^;]*))", RegexOptions.IgnoreCase)
            Dim percorso As String = (sorgente.Groups(1).Value & sorgente.Groups(2).Value).Replace("''", "'").Replace("\", "/")
            If Not System.IO.File.Exists(percorso) Then Throw New System.IO.FileNotFoundException("Database non trovato: " & percorso)
            Sqlite = New SqliteConnection("Data Source=" & percorso & ";Version=3")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite Is Nothing Then Throw New InvalidOperationException("La connessione non è aperta.")
            Sqlite.Close()
            Sqlite = Nothing
        End Sub
    End Class

    Public Class Field
        Public ReadOnly Property Value As Object

        Friend Sub New(ByVal valore As Object)
            Value = valore
        End Sub
    End Class

    Public Class Recordset
        Private righe As List(Of Dictionary(Of String, Object))
        Private posizione As Integer

        Public Sub Open(ByVal sql As String, ByVal connessione As Connection)
            If righe IsNot Nothing Then Throw New InvalidOperationException("Il recordset è già aperto.")
            Dim istruzione As String = Regex.Replace(sql, "^\s*DELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            Using comando As SqliteCommand = connessione.Sqlite.CreateCommand()
                comando.CommandText = istruzione
                If Not Regex.IsMatch(istruzione, "^\s*SELECT\b", RegexOptions.IgnoreCase) Then
                    comando.ExecuteNonQuery()
                    Exit Sub
                End If
                righe = New List(Of Dictionary(Of String, Object))
                Using lettore As SqliteDataReader = comando.ExecuteReader()
                    While lettore.Read()
                        Dim riga As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                        For i As Integer = 0 To lettore.FieldCount - 1
                            riga(lettore.GetName(i)) = lettore.GetValue(i)
                        Next
                        righe.Add(riga)
                    End While
                End Using
            End Using
            posizione = 0
        End Sub

        Public Sub Close()
            If righe Is Nothing Then Throw New InvalidOperationException("Il recordset è chiuso.")
            righe = Nothing
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return righe.Count = 0 OrElse posizione >= righe.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return righe.Count = 0 OrElse posizione < 0
            End Get
        End Property

        Public Sub MoveFirst()
            posizione = 0
        End Sub

        Public Sub MoveLast()
            posizione = righe.Count - 1
        End Sub

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("Fine del recordset.")
            posizione += 1
        End Sub

        Public Sub MovePrevious()
            If BOF Then Throw New InvalidOperationException("Inizio del recordset.")
            posizione -= 1
        End Sub

        Public ReadOnly Property Fields(ByVal nome As String) As Field
            Get
                If EOF OrElse BOF Then Throw New InvalidOperationException("Nessun record corrente.")
                Return New Field(righe(posizione)(nome))
            End Get
        End Property
    End Class

End Namespace
