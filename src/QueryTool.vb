''' <summary>
''' Pairs a display text with a separate value, so a list control can show one string while the code
''' reads the other.
''' </summary>
Public Class ComboboxItemValue
    Public _text As String = ""
    Public _value As String = ""

    Public Sub New(ByVal text As String, ByVal value As String)
        _text = text
        _value = value

    End Sub


    ''' <summary>
    ''' List controls such as a ComboBox display an item's ToString result, so _text is what appears
    ''' on screen.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return _text
    End Function


    Public Function value() As String
        Return _value
    End Function

End Class

''' <summary>
''' Each query method sets the inherited SQL field first and then calls FillDataTable with a new
''' DataTable.
''' </summary>
Public Class DAClass
    Inherits DABase
    Public Sub New(ByVal uid As String, ByVal pwd As String, ByVal PortNO As String, ByVal DataBase As String, ByVal HostName As String)
        MyBase.New(uid, pwd, PortNO, DataBase, HostName)

    End Sub

    Public Overloads Sub Dispose()

        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' 获取schema
    ''' </summary>
    Public Function Gettabschema() As DataTable
        Try
            Dim retable As New DataTable
            ' DISTINCT collapses the one-row-per-table results into one row per schema, and
            ' schemas whose names start with SYS are left out.
            SQL = "select distinct tabschema from SYSCAT.TABLES where tabschema NOT like 'SYS%'"
            FillDataTable(retable)
            Return retable
        Catch ex As Exception
            ' Only the message and the caught exception's own InnerException are passed on, so the
            ' new exception does not contain the caught one.
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

    End Function

    ''' <summary>
    ''' 获取表名
    ''' </summary>
    Public Function GetTableName(ByVal dbstr As String) As DataTable
        Try
            Dim retable As New DataTable
            ' Single quotes are doubled, so a schema a'b becomes the literal 'a''b'.
            SQL = "select tabname from SYSCAT.TABLES where tabschema='" + Replace(dbstr, "'", "''") + "'"
            FillDataTable(retable)
            Return retable
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

    End Function

    ''' <summary>
    ''' 获取字段
    ''' </summary>
    Public Function GetFields(ByVal strTable As String, ByVal strschema As String) As DataTable
        Try
            Dim retable As New DataTable
            ' INTEGER, SMALLINT and BIGINT are reported as INT, DECIMAL and DOUBLE as DOUBLE, and
            ' other types keep their name. Columns come back in table position order.
            SQL = "select COLNAME, case when typename in ('INTEGER','SMALLINT','BIGINT') then 'INT' when typename in ('DECIMAL','DOUBLE') then  'DOUBLE' ELSE TYPENAME end as typename from SYSCAT.COLUMNS where tabschema='" + Replace(strschema, "'", "''") + _
            "' and tabname='" + Replace(strTable, "'", "''") + "' order by colno"
            FillDataTable(retable)
            Return retable
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

    End Function


    Public Function SqlQueryDBtable(ByVal strSql As String) As DataTable
        Try
            Dim retable As New DataTable
            ' The caller's text is run as given, with no quoting or escaping.
            SQL = strSql
            FillDataTable(retable)
            Return retable
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function
End Class
