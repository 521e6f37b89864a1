Imports System.Data.OleDb

Namespace Global.UDBDAL
    ''' <summary>
    ''' Data access base for DB2 over OLE DB. Each object holds one connection; SQL is run on it
    ''' through FillDataTable or through Command.
    ''' </summary>
    Public Class DABase
        Implements IDisposable

        Private Connection As OleDbConnection
        Public SQL As String
        Public Command As OleDbCommand

        Public Sub New(ByVal uid As String, ByVal pwd As String, ByVal PortNO As String, ByVal DataBase As String, ByVal HostName As String)
            Connection = New OleDbConnection("Provider=IBMDADB2;Database=" & DataBase & ";Hostname=" & HostName & _
                ";Protocol=TCPIP;Port=" & PortNO & ";Uid=" & uid & ";Pwd=" & pwd & ";")
        End Sub

        ''' <summary>
        ''' Runs SQL into the table; the adapter opens and closes the connection itself.
        ''' </summary>
        Public Sub FillDataTable(ByVal table As DataTable)
            Using adapter As New OleDbDataAdapter(SQL, Connection)
                adapter.Fill(table)
            End Using
        End Sub

        ''' <summary>
        ''' Makes Command from SQL on this object's connection, open or not.
        ''' </summary>
        Public Sub InitializeCommand()
            Command = New OleDbCommand(SQL, Connection)
        End Sub

        Public Sub OpenConnection()
            Connection.Open()
        End Sub

        Public Sub CloseConnection()
            Connection.Close()
        End Sub

        Public Sub AddParameter(ByVal name As String, ByVal value As Object)
            Command.Parameters.AddWithValue(name, value)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Not Command Is Nothing Then
                Command.Dispose()
                Command = Nothing
            End If
            If Not Connection Is Nothing Then
                Connection.Dispose()
                Connection = Nothing
            End If
        End Sub
    End Class
End Namespace
