' Stand-in for Jet 4.0 through System.Data.OleDb, which these machines can't have. It holds only the
' OleDb members that EvtaLin calls and hands the work on to SQLite (Mono.Data.Sqlite): the file that
' Data Source names is an SQLite database, and each "?" is bound by position, as OLE DB does.
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Private ReadOnly dataSource As String
        Friend Sqlite As SqliteConnection

        ''' <summary>
        ''' Only Data Source is read from the connection string; its backslashes are taken as path
        ''' separators.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)
            For Each part As String In connectionString.Split(";"c)
                Dim pair() As String = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso pair(0).Trim().ToLowerInvariant() = "data source" Then
                    dataSource = pair(1).Trim().Replace("\"c, Global.System.IO.Path.DirectorySeparatorChar)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Like Jet, a missing file is an error rather than a new empty database.
        ''' </summary>
        Public Sub Open()
            Sqlite = New SqliteConnection("Data Source=" & dataSource & ";FailIfMissing=True")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(Me)
        End Function
    End Class

    Public Class OleDbCommand
        Private ReadOnly connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Friend Sub New(ByVal connection As OleDbConnection)
            Me.connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = Prepare()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Prepare().ExecuteReader())
        End Function

        ' The connection must be open by now, as with OleDb.
        Private Function Prepare() As SqliteCommand
            Dim command As SqliteCommand = connection.Sqlite.CreateCommand()
            command.CommandText = CommandText
            For Each value As Object In Parameters.Values
                command.Parameters.Add(New SqliteParameter() With {.Value = value})
            Next
            Return command
        End Function
    End Class

    ''' <summary>
    ''' Values are kept in the order they are added; their names are not used.
    ''' </summary>
    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New Global.System.Collections.Generic.List(Of Object)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return reader(name)
            End Get
        End Property

        Public Sub Close()
            reader.Close()
        End Sub
    End Class

End Namespace
