' Stand-in for the Windows OLE DB provider stack (System.Data.OleDb and IBM's IBMDADB2 provider)
' off Windows, where Mono's OleDb is not implemented. Only the members DABase and DataQuery call;
' the work is handed on to System.Data.Odbc and the PostgreSQL ODBC driver, so the DB2 connection
' string reaches the PostgreSQL server that stands in for DB2 (stubs/db2-standin.sh).
Imports System.Data.Common
Imports System.Data.Odbc

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Implements IDisposable

        Friend Odbc As OdbcConnection

        ''' <summary>
        ''' Reads Hostname, Port, Database, Uid and Pwd from the DB2 connection string.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)
            Dim db2 As New DbConnectionStringBuilder()
            db2.ConnectionString = connectionString
            Dim pg As New OdbcConnectionStringBuilder()
            pg.Driver = "PostgreSQL Unicode"
            pg("Server") = db2("Hostname")
            pg("Port") = db2("Port")
            pg("Database") = db2("Database")
            pg("Uid") = db2("Uid")
            pg("Pwd") = db2("Pwd")
            Odbc = New OdbcConnection(pg.ConnectionString)
        End Sub

        Public Sub Open()
            Odbc.Open()
        End Sub

        Public Sub Close()
            Odbc.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Odbc.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private Odbc As OdbcCommand

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Odbc = New OdbcCommand(cmdText, connection.Odbc)
        End Sub

        ''' <summary>
        ''' ODBC binds the same positional ? markers as OLE DB, so its collection serves as is.
        ''' </summary>
        Public ReadOnly Property Parameters() As OdbcParameterCollection
            Get
                Return Odbc.Parameters
            End Get
        End Property

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Odbc.ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Odbc.Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private Odbc As OdbcDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Odbc = New OdbcDataAdapter(selectCommandText, selectConnection.Odbc)
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return Odbc.Fill(dataTable)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Odbc.Dispose()
        End Sub
    End Class

    Public Class OleDbDataReader
        Private Odbc As OdbcDataReader

        Friend Sub New(ByVal reader As OdbcDataReader)
            Odbc = reader
        End Sub

        Public ReadOnly Property HasRows() As Boolean
            Get
                Return Odbc.HasRows
            End Get
        End Property

        Public ReadOnly Property FieldCount() As Integer
            Get
                Return Odbc.FieldCount
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return Odbc(ordinal)
            End Get
        End Property

        Public Function Read() As Boolean
            Return Odbc.Read()
        End Function

        Public Sub Close()
            Odbc.Close()
        End Sub
    End Class
End Namespace
