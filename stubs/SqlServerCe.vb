' Stand-in for SQL Server Compact's ADO.NET provider (System.Data.SqlServerCe), which is Windows-only
' native code. Only the members that the program calls, handing the work to SQLite through Mono's
' Mono.Data.Sqlite. A reader holds its rows in memory and frees the database at once, so a reader
' left open on one connection does not lock out the inserts made on the other.
Option Strict On

Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlServerCe

    Public Class SqlCeConnection
        Friend ReadOnly Connection As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Connection = New SqliteConnection(connectionString)
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class SqlCeCommand
        Implements IDisposable

        Private ReadOnly command As SqliteCommand

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            command = New SqliteCommand(commandText, connection.Connection)
        End Sub

        Public ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return command.Parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return command.ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Using reader As SqliteDataReader = command.ExecuteReader()
                Return New SqlCeDataReader(reader)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            command.Dispose()
        End Sub
    End Class

    Public Class SqlCeDataReader
        Private ReadOnly names As New List(Of String)
        Private ReadOnly rows As New List(Of Object())
        Private position As Integer = -1

        Friend Sub New(ByVal reader As SqliteDataReader)
            For i As Integer = 0 To reader.FieldCount - 1
                names.Add(reader.GetName(i))
            Next
            While reader.Read()
                Dim values(reader.FieldCount - 1) As Object
                reader.GetValues(values)
                rows.Add(values)
            End While
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return rows.Count > 0
            End Get
        End Property

        Public Function Read() As Boolean
            position += 1
            Return position < rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return rows(position)(names.IndexOf(name))
            End Get
        End Property

        Public Sub Close()
            rows.Clear()
        End Sub
    End Class
End Namespace
