' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0), which this machine lacks.
' It holds only the OleDb classes and members that the program calls and hands them on to
' SQLite through Mono.Data.Sqlite: "Data Source" of the connection string names the database
' file ("\" read as "/"), and "?" markers bind by position, as OleDb does.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Inner As New SqliteConnection

        Public Property ConnectionString As String
            Get
                Return Inner.ConnectionString
            End Get
            Set(value As String)
                Dim builder As New Common.DbConnectionStringBuilder With {.ConnectionString = value}
                Inner.ConnectionString = "Data Source=" & CStr(builder("Data Source")).Replace("\", "/")
            End Set
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly Inner As SqliteParameterCollection

        Friend Sub New(parameters As SqliteParameterCollection)
            Inner = parameters
        End Sub

        ' The name only labels the value: it binds to the next "?" marker.
        Public Sub AddWithValue(parameterName As String, value As Object)
            Inner.Add(New SqliteParameter With {.Value = value})
        End Sub

        Public Sub Clear()
            Inner.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Friend ReadOnly Inner As New SqliteCommand
        Private mConnection As OleDbConnection

        Public ReadOnly Property Parameters As New OleDbParameterCollection(Inner.Parameters)

        Public Property Connection As OleDbConnection
            Get
                Return mConnection
            End Get
            Set(value As OleDbConnection)
                mConnection = value
                Inner.Connection = value.Inner
            End Set
        End Property

        Public Property CommandText As String
            Get
                Return Inner.CommandText
            End Get
            Set(value As String)
                Inner.CommandText = value
            End Set
        End Property

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Inner.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Inner As SqliteDataReader

        Friend Sub New(reader As SqliteDataReader)
            Inner = reader
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Inner.HasRows
            End Get
        End Property

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand

        ' Opens a closed connection itself and closes it again, as OleDb's Fill does.
        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Using adapter As New SqliteDataAdapter(SelectCommand.Inner)
                Return adapter.Fill(dataSet, srcTable)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
