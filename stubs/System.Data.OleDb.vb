' Stand-in for the System.Data.OleDb members that the code calls. Mono's OleDb is not implemented
' and no SQL Server runs here, so the work is handed on to SQLite through Mono.Data.Sqlite: the
' connection string's Provider part is dropped and the rest names the SQLite database.
Namespace System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Connection As Global.Mono.Data.Sqlite.SqliteConnection

        Public Sub New(connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder With {.ConnectionString = connectionString}
            builder.Remove("Provider")
            Connection = New Global.Mono.Data.Sqlite.SqliteConnection(builder.ConnectionString)
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Connection.Dispose()
        End Sub

    End Class

    ' OleDb binds its ? markers by position, by the order in which the parameters were added.
    Public Class OleDbParameterCollection

        Friend ReadOnly Values As New List(Of Object)

        Public Sub AddWithValue(parameterName As String, value As Object)
            Values.Add(value)
        End Sub

    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly Command As Global.Mono.Data.Sqlite.SqliteCommand

        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(commandText As String, connection As OleDbConnection)
            Command = New Global.Mono.Data.Sqlite.SqliteCommand(commandText, connection.Connection)
        End Sub

        Private Function Bound() As Global.Mono.Data.Sqlite.SqliteCommand
            Command.Parameters.Clear()
            For Each value As Object In Parameters.Values
                Command.Parameters.Add(New Global.Mono.Data.Sqlite.SqliteParameter With {.Value = value})
            Next
            Return Command
        End Function

        Friend Sub Fill(rows As DataTable)
            Using reader As IDataReader = Bound().ExecuteReader()
                rows.Load(reader)
            End Using
        End Sub

        ' The rows are read whole, and the reader goes through them.
        Public Function ExecuteReader() As OleDbDataReader
            Dim rows As New DataTable
            Fill(rows)
            Return New OleDbDataReader(rows.CreateDataReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Command.Dispose()
        End Sub

    End Class

    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly Reader As DataTableReader

        Friend Sub New(reader As DataTableReader)
            Me.Reader = reader
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Reader.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return Reader(name)
            End Get
        End Property

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Reader.Dispose()
        End Sub

    End Class

    Public Class OleDbDataAdapter

        Private ReadOnly SelectCommand As OleDbCommand

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Function Fill(rows As DataTable) As Integer
            SelectCommand.Fill(rows)
            Return rows.Rows.Count
        End Function

    End Class

End Namespace
