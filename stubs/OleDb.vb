' Stand-in for the OLE DB provider and the Jet engine (System.Data.OleDb), which Mono does not
' implement. Only the members that DataNavigator calls are here; each hands its work to SQLite
' through Mono.Data.Sqlite. The Data Source of the connection string names an SQLite file.

Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Inner As New SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String = ""

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        ' "C:\App\prog.exe\..\DATA.MDB": a backslash is a path separator and the ".." steps back
        ' over the exe's name. A missing file is an error; no file is created.
        Public Sub Open()
            Dim objBuilder As New Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            ' Only Data Source is read here. The Provider keyword is ignored, unlike OleDb, which
            ' loads the provider it names.
            Dim strFile As String = IO.Path.GetFullPath(CStr(objBuilder("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar))
            Inner.ConnectionString = "Data Source=" & strFile & ";FailIfMissing=True"
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Friend ReadOnly Inner As New SqliteCommand
        Private _Connection As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Property Connection As OleDbConnection
            Get
                Return _Connection
            End Get
            Set(ByVal value As OleDbConnection)
                _Connection = value
                ' Setting Nothing throws in this stub, because value.Inner is read. OleDbCommand
                ' itself accepts a null connection.
                Inner.Connection = value.Inner
            End Set
        End Property

        Public Property CommandType As CommandType
            Get
                Return Inner.CommandType
            End Get
            Set(ByVal value As CommandType)
                Inner.CommandType = value
            End Set
        End Property

        Public Property CommandText As String
            Get
                Return Inner.CommandText
            End Get
            Set(ByVal value As String)
                Inner.CommandText = value
            End Set
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return Inner.ExecuteScalar()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Inner.ExecuteReader())
        End Function

        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Return New OleDbDataReader(Inner.ExecuteReader(behavior))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Inner As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Inner = reader
        End Sub

        Public Function Read() As Boolean
            Return Inner.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Inner(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return Inner(ordinal)
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return Inner.FieldCount
            End Get
        End Property

        ' Closes the connection too where the command was run with CommandBehavior.CloseConnection.
        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Friend ReadOnly Inner As New SqliteDataAdapter
        Private _SelectCommand As OleDbCommand

        Public Property SelectCommand As OleDbCommand
            Get
                Return _SelectCommand
            End Get
            Set(ByVal value As OleDbCommand)
                _SelectCommand = value
                ' Setting Nothing throws in this stub, because value.Inner is read.
                ' OleDbDataAdapter itself accepts a null select command.
                Inner.SelectCommand = value.Inner
            End Set
        End Property

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Inner.Fill(dataSet, srcTable)
        End Function

        ' The inserts, updates and deletes come from the OleDbCommandBuilder made on this adapter.
        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Inner.Update(dataSet, srcTable)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbCommandBuilder
        Implements IDisposable

        Private ReadOnly Inner As New SqliteCommandBuilder

        Public Sub New()
        End Sub

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            Inner.DataAdapter = adapter.Inner
        End Sub

        Public Sub RefreshSchema()
            Inner.RefreshSchema()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

End Namespace
