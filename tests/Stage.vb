Imports System.Data.Odbc

''' <summary>
''' A working folder of its own for each test, with record.xml written by the program's xmlOpt,
''' and SQL run straight on the database stand-in (stubs/db2-standin.sh) to make test data.
''' </summary>
Friend Module Stage
    Public Const Host As String = "127.0.0.1"
    Public Const Port As String = "50000"
    Public Const DataBase As String = "sample"
    Public Const User As String = "db2inst1"

    Public Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "dataquery-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        Return folder
    End Function

    ''' <summary>
    ''' Saves connections to the stand-in under the given names in a new working folder.
    ''' </summary>
    Public Function SavedConnections(ByVal ParamArray names() As String) As String
        Dim folder = NewFolder()
        Dim xml As New xmlOpt
        xml.CreateXml(names(0), Host, DataBase, Port, User, User)
        For Each name In names.Skip(1)
            xml.AppendNode(name, Host, DataBase, Port, User, User)
        Next
        Return folder
    End Function

    Public Sub Run(ByVal sql As String, ByVal ParamArray values() As Object)
        Using connection As New OdbcConnection("Driver={PostgreSQL Unicode};Server=" & Host & ";Port=" & Port & ";Database=" & DataBase & ";Uid=" & User & ";Pwd=" & User & ";")
            connection.Open()
            Using command As New OdbcCommand(sql, connection)
                For Each value In values
                    command.Parameters.AddWithValue("", value)
                Next
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Makes schema.PERSON(ID, NAME, SCORE) with one row per name: ID from 1, SCORE = ID + 0.5.
    ''' </summary>
    Public Sub People(ByVal schema As String, ByVal ParamArray names() As String)
        Run("drop schema if exists " & schema & " cascade")
        Run("create schema " & schema)
        Run("create table " & schema & ".person (id integer, name varchar(20), score double precision)")
        For i = 1 To names.Length
            Run("insert into " & schema & ".person values (?, ?, ?)", i, names(i - 1), i + 0.5)
        Next
    End Sub

    ''' <summary>
    ''' Shows the main window in the working folder and picks the first saved connection, the
    ''' schema and its PERSON table, as a user does.
    ''' </summary>
    Public Function Browse(ByVal schema As String) As DataQuery
        SavedConnections("stand-in")
        Dim main As New DataQuery
        main.Show()
        main.cboName.SelectedIndex = 1
        main.cboDB.SelectedItem = schema.ToUpper
        main.cboTable.SelectedItem = "PERSON"
        Return main
    End Function
End Module
