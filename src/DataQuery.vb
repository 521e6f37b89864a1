' Windows form for browsing and querying a database through DAClass: saved connections from
' record.xml drive the schema, table and column lists, and the chosen columns feed preview
' queries, free SQL and batch look-ups written to text files. Picking a node copies its host,
' port, database, user and password into form fields, and every later DAClass is built from them,
' so a node must be chosen before the schema, table or query steps work. Each combo change clears
' the lists below it, and setting a child combo to its placeholder at index 0 runs that child's
' handler, which clears further down. Batch look-ups prepare a statement with one ? per checked
' key column and run it once per line of values, typed or read from a file, writing a header and
' comma-joined rows.
Imports System.Data.OleDb
Imports UDBDAL
Imports System.Text


Public Class DataQuery
#Region "DB属性及变量"
    ''' <summary>
    ''' Holds the rows of record.xml plus the inserted placeholder row; cboName binds to its record
    ''' table, and cboName_SelectedIndexChanged reads connection fields from it by combo index.
    ''' </summary>
    Dim ds As DataSet '定义数据集
    ''' <summary>
    ''' Temporary result table reused by each handler; it is disposed and set to Nothing after its
    ''' rows are copied into a list or grid.
    ''' </summary>
    Dim dt As DataTable '定义数据表
    ''' <summary>
    ''' Shared by GetResults and getOtherResults for the reader of the current look-up; FormClosed
    ''' closes it if a failure left it open.
    ''' </summary>
    Dim MydbReader As OleDbDataReader  '定义数据读取
    ''' <summary>
    ''' Set to False once record.xml has been bound in DataQuery_Load; no other code in this form
    ''' reads it.
    ''' </summary>
    Dim Flag As Boolean = True   '判断是否第一次打开
    ''' <summary>
    ''' Filled from the selected record row; every DAClass created later in this form is built from
    ''' these values, so they reflect the last node chosen.
    ''' </summary>
    Dim ConnName, HostName, PortNo, DataBase, UserID, PassWord As String
    Dim mySQL As String
    Dim strstreamReader As IO.StreamReader '读取文件
    Dim strstreamWrite As IO.StreamWriter '写入文件
    ''' <summary>
    ''' Only set in cboName_SelectedIndexChanged; the other handlers declare a local of the same
    ''' name in Using, which shadows this field.
    ''' </summary>
    Dim objData As DAClass
#End Region


    ''' <summary>
    ''' Releases objects a failed handler may have left behind: objData stays set if schema loading
    ''' throws before its Dispose, and MydbReader stays open if a look-up throws mid-read.
    ''' </summary>
    Private Sub DataQuery_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not objData Is Nothing Then
            objData.Dispose()
        End If
        If Not ds Is Nothing Then
            ds.Dispose()
        End If
        If Not dt Is Nothing Then
            dt.Dispose()
        End If

        If Not MydbReader Is Nothing Then
            MydbReader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads saved connections from record.xml in the working directory; it also runs again from
    ''' DataQuery_Activated, so it must cope with a changed or emptied file.
    ''' </summary>
    Private Sub DataQuery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title & " " & My.Application.Info.Version.ToString
        '--------默认1个DataRow
        Dim drRow As DataRow
        Try
            If My.Computer.FileSystem.FileExists(".\record.xml") Then
                ds = New DataSet
                ds.ReadXml(".\record.xml")
                ' Returning here skips setting the date label. The list is emptied, as the last
                ' connection may just have been deleted.
                If ds.Tables.Count = 0 Then
                    cboName.DataSource = Nothing
                    MsgBox("还没有连接点，请添加")
                    Return
                End If

                ' The placeholder row goes into the table itself at index 0, so combo index N
                ' equals table row N and index 0 means no node; cboName_SelectedIndexChanged
                ' depends on this.
                drRow = ds.Tables("record").NewRow
                drRow("ConnName") = "Select Node"
                ds.Tables("record").Rows.InsertAt(drRow, 0)
                cboName.DataSource = ds.Tables("record")
                cboName.DisplayMember = "ConnName"
                Flag = False

            Else
                MsgBox("找不到连接，请添加")
            End If
            ToolStripDate.Text = Today.Date
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles all output fields by the button caption; the handlers that clear the field lists
    ''' reset the caption to 全选 so the next click checks all.
    ''' </summary>
    Private Sub btnSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        If btnSelectAll.Text = "全选" Then
            For i As Integer = 0 To chkOutputField.Items.Count - 1
                chkOutputField.SetItemChecked(i, True)
            Next
            btnSelectAll.Text = "取消"
        Else
            For i As Integer = 0 To chkOutputField.Items.Count - 1
                chkOutputField.SetItemChecked(i, False)
            Next
            btnSelectAll.Text = "全选"
        End If

    End Sub

    ''' <summary>
    ''' Opens AddCon for adding a node, with its save and delete buttons hidden; when any item is
    ''' selected, including the placeholder at index 0, its name is passed to the constructor.
    ''' </summary>
    Private Sub 添加新连接ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加新连接ToolStripMenuItem.Click
        If cboName.SelectedIndex <> -1 Then
            Dim oNewCon As New AddCon(cboName.SelectedItem("ConnName"))
            oNewCon.btnSave.Visible = False
            oNewCon.btnDelete.Visible = False
            oNewCon.ShowDialog()
            oNewCon.Dispose() : oNewCon = Nothing
        Else
            Dim oNewCon As New AddCon()
            oNewCon.btnSave.Visible = False
            oNewCon.btnDelete.Visible = False
            oNewCon.ShowDialog()
            oNewCon.Dispose() : oNewCon = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Opens AddCon for the selected node with its New button hidden; the placeholder at index 0
    ''' also passes this check. The node list is reloaded afterwards through DataQuery_Activated.
    ''' </summary>
    Private Sub 连接设置ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 连接设置ToolStripMenuItem1.Click
        If cboName.SelectedIndex <> -1 Then
            Dim oNewCon As New AddCon(cboName.SelectedItem("ConnName"))
            oNewCon.btnNew.Visible = False
            oNewCon.ShowDialog()
            oNewCon.Dispose() : oNewCon = Nothing
        Else
            MsgBox("无连接,请添加")
        End If
    End Sub


    Private Sub cboName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboName.SelectedIndexChanged
        ' Index 0 is the placeholder, and -1 an empty list, so all dependent lists and the grid
        ' are cleared.
        If cboName.SelectedIndex <= 0 Then
            ToolStripStatus.Text = "Ready"
            cboDB.Items.Clear()
            cboTable.Items.Clear()
            chkOutputField.Items.Clear()
            chkQueryField.Items.Clear()
            DataGridView1.DataSource = Nothing
            lblDataViewFileCount.Text = Nothing
        Else
            ' Row index equals combo index because of the placeholder row inserted in
            ' DataQuery_Load.
            Dim drData As DataRow = ds.Tables("record").Rows(cboName.SelectedIndex) '连接信息
            ConnName = drData("ConnName")
            HostName = drData("HostName")
            DataBase = drData("DataBase")
            PortNo = drData("PortNo")
            UserID = drData("UserID")
            PassWord = drData("PassWord")
            drData = Nothing
            DataGridView1.DataSource = Nothing
            lblDataViewFileCount.Text = Nothing
            chkOutputField.Items.Clear()
            chkQueryField.Items.Clear()
            btnSelectAll.Text = "全选"
            cboDB.Items.Clear()
            cboTable.Items.Clear()
            Try
                ' The field objData is used here; on success it is disposed and cleared below, and
                ' on failure FormClosed disposes it.
                objData = New DAClass(UserID, PassWord, PortNo, DataBase, HostName)
                dt = objData.Gettabschema()
                ' The placeholder keeps schema N at combo index N; selecting it below runs
                ' cboDB_SelectedIndexChanged, which clears the table and field lists.
                cboDB.Items.Add("Select DB")
                For i As Integer = 0 To dt.Rows.Count - 1
                    cboDB.Items.Add(dt.Rows(i).Item("tabschema"))
                Next

                cboDB.SelectedIndex = 0
                dt.Dispose() : dt = Nothing

                objData.Dispose() : objData = Nothing
                ToolStripStatus.Text = "当前主机-" & HostName
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Everything below the schema is cleared first, so choosing the placeholder at index 0 leaves
    ''' empty lists.
    ''' </summary>
    Private Sub cboDB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDB.SelectedIndexChanged
        cboTable.Items.Clear()
        chkOutputField.Items.Clear()
        chkQueryField.Items.Clear()
        btnSelectAll.Text = "全选"
        DataGridView1.DataSource = Nothing
        lblDataViewFileCount.Text = Nothing
        If cboDB.SelectedIndex = 0 Then
        Else
            Try
                Using objData As New DAClass(UserID, PassWord, PortNo, DataBase, HostName)
                    ' Passes the selected schema name; each result row carries a tabname column.
                    dt = objData.GetTableName(cboDB.SelectedItem)
                    cboTable.Items.Add("Select Table")
                    For i As Integer = 0 To dt.Rows.Count - 1

                        cboTable.Items.Add(dt.Rows(i).Item("tabname"))
                    Next
                    ' Selecting the placeholder runs cboTable_SelectedIndexChanged, which clears
                    ' the field lists and the grid.
                    cboTable.SelectedIndex = 0
                    dt.Dispose() : dt = Nothing
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub cboTable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTable.SelectedIndexChanged
        chkOutputField.Items.Clear()
        chkQueryField.Items.Clear()
        btnSelectAll.Text = "全选"
        DataGridView1.DataSource = Nothing
        lblDataViewFileCount.Text = Nothing
        If cboTable.SelectedIndex = 0 Then

        Else
            Try
                Using objData As New DAClass(UserID, PassWord, PortNo, DataBase, HostName)
                    ' Passes table then schema; each row gives COLNAME and typename.
                    dt = objData.GetFields(cboTable.SelectedItem, cboDB.SelectedItem)

                    For i As Integer = 0 To dt.Rows.Count - 1
                        ' Query keys show as "name (type)" and are later split to recover the
                        ' name; output fields hold the bare name so they can go straight into a
                        ' select list. Position i refers to the same column in both lists.
                        chkQueryField.Items.Add(dt.Rows(i).Item("COLNAME") & " (" & dt.Rows(i).Item("typename") & ")")
                        chkOutputField.Items.Add(dt.Rows(i).Item("COLNAME"))

                    Next
                    dt.Dispose() : dt = Nothing
                End Using

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub DataQuery_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Module1.Activated is cleared first, so one setting causes exactly one reload of the node
        ' list from record.xml.
        If Module1.Activated = True Then
            Module1.Activated = False
            DataQuery_Load(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Preview: selects the checked output columns, or * with none checked, from schema.table,
    ''' capped at 100 rows. E.g. A and B checked on S.T give "Select A,B From S.T FETCH FIRST 100
    ''' ROWS ONLY".
    ''' </summary>
    Private Sub btnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        Try
            Using objData As New DAClass(UserID, PassWord, PortNo, DataBase, HostName)
                mySQL = "Select " & Optfields(chkOutputField) & " From " & Trim(cboDB.SelectedItem) & "." & cboTable.SelectedItem & " FETCH FIRST 100 ROWS ONLY"
                dt = objData.SqlQueryDBtable(mySQL)
                DataGridView1.DataSource = dt
                dt.Dispose() : dt = Nothing
                lblDataViewFileCount.Text = "受影响记录 " & DataGridView1.Rows.Count
                ' The statement DAClass reports is copied into the SQL box, where it can be edited
                ' and run with btnSqlQuery.
                txtInputSql.Text = objData.SQL
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the SQL box text as it stands; the wait cursor is restored in Finally even when the
    ''' query throws.
    ''' </summary>
    Private Sub btnSqlQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSqlQuery.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Using objData As New DAClass(UserID, PassWord, PortNo, DataBase, HostName)
                mySQL = txtInputSql.Text
                dt = objData.SqlQueryDBtable(mySQL)
                DataGridView1.DataSource = dt
                dt.Dispose() : dt = Nothing
                lblDataViewFileCount.Text = "受影响记录 " & DataGridView1.Rows.Count
                MsgBox("查询结束")

            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Writes the grid as text: a header line of column captions, then one line per grid row, each
    ''' value followed by a comma, so every line ends in a comma. E.g. columns A,B and one row 1,2
    ''' give "A,B," and "1,2,".
    ''' </summary>
    Private Sub btnextFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnextFile.Click
        Dim Myfile As New SaveFileDialog()
        With Myfile
            .DefaultExt = "txt"
            .FileName = "Result"
            .Filter = "Txt File|*.txt|CSV File|*.csv"
        End With

        If Myfile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim demoStr As StringBuilder = New StringBuilder
            For i As Integer = 0 To Me.DataGridView1.ColumnCount - 1
                demoStr.Append(DataGridView1.Columns(i).HeaderText.ToString())
                demoStr.Append(",")
            Next
            demoStr.AppendLine()

            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                For j As Integer = 0 To DataGridView1.Columns.Count - 1
                    demoStr.Append(DataGridView1.Rows(i).Cells(j).Value.ToString())
                    demoStr.Append(",")
                Next
                demoStr.AppendLine()
            Next
            ' Encoding.Default is the system's ANSI code page, not UTF-8.
            My.Computer.FileSystem.WriteAllText(Myfile.FileName, demoStr.ToString, False, System.Text.Encoding.Default)
            MsgBox("保存成功")
            demoStr = Nothing
        End If
        Myfile.Dispose() : Myfile = Nothing
    End Sub

    ''' <summary>
    ''' Builds a select list from the checked items. Count &lt;&gt; Nothing compares against 0, so
    ''' with none checked the result is "*"; with A, B and C checked, "A,B,C," loses its last comma
    ''' to give "A,B,C".
    ''' </summary>
    Private Function Optfields(ByVal chk As CheckedListBox) As String
        Dim result As String = Nothing
        If chk.CheckedItems.Count <> Nothing Then
            For i As Integer = 0 To chk.CheckedItems.Count - 1
                result &= chk.CheckedItems.Item(i).ToString & ","
            Next i
            result = result.Substring(0, result.Length - 1)
        Else
            result = "*"
        End If
        Return result
    End Function

    ''' <summary>
    ''' Input is checked before asking where to save. Typed mode needs checked keys, non-empty
    ''' values, as many values on the first line as checked keys, and checked output fields. E.g.
    ''' two keys with first line "1001,X" pass, while "1001" fails.
    ''' </summary>
    Private Sub btnsubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsubmit.Click
        Dim Myfile As New SaveFileDialog()
        With Myfile
            .DefaultExt = "txt"
            .FileName = "Result"
            .Filter = "Txt File|*.txt|CSV File|*.csv"
        End With
        If RdoinputValue.Checked Then
            If chkQueryField.CheckedItems.Count = Nothing Then
                MsgBox("请选择查询关键字")
                Return
            ElseIf txtInputValue.Text = Nothing Then
                MsgBox("请输入查询值")
                Return
            ElseIf chkQueryField.CheckedItems.Count <> txtInputValue.Lines(0).Split(",").Length Then
                MsgBox("查询关键字段数和查询值不符")
                Return
            ElseIf chkOutputField.CheckedItems.Count = Nothing Then
                MsgBox("请选择输出字段")
                Return
            End If
            If Myfile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                lblStatus.Visible = True
                ' Lets the status label paint before the look-up blocks the UI thread.
                Windows.Forms.Application.DoEvents()
                Try
                    ' With no extra condition the shared prepared statement in GetResults is used;
                    ' otherwise getOtherResults appends the text after the key conditions.
                    If txtother.Text.Trim = Nothing Then
                        GetResults(Myfile.FileName)
                    Else
                        getOtherResults(Myfile.FileName)
                    End If
                    lblStatus.Visible = False
                    MsgBox("保存成功")
                Catch ex As Exception
                    ' A database error stops the look-up; its message is shown instead.
                    Me.Cursor = Cursors.Default
                    lblStatus.Visible = False
                    MsgBox(ex.Message)
                End Try
            End If
        Else
            If txtSelectValueFile.Text = Nothing Then
                MsgBox("请选择文件")
            Else
                Dim tt As String = Nothing
                ' Only the first line of the values file is read here, to check that it exists and
                ' that its value count matches the checked keys.
                Using Readfile As New IO.StreamReader(txtSelectValueFile.Text.Trim)
                    tt = Readfile.ReadLine
                End Using
                If tt IsNot Nothing Then
                    If chkQueryField.CheckedItems.Count = Nothing Then
                        MsgBox("请选择查询关键字")
                        Return
                    ElseIf chkOutputField.CheckedItems.Count = Nothing Then
                        MsgBox("请选择输出字段")
                        Return
                    ElseIf chkQueryField.CheckedItems.Count <> tt.Split(",").Length Then
                        MsgBox("查询关键字段数和查询值不符")
                        Return
                    End If
                    If Myfile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        lblStatus.Visible = True
                        Windows.Forms.Application.DoEvents()
                        Try
                            ' File mode always goes to GetResults; txtother is disabled in this
                            ' mode by RdoSelectValueFile_CheckedChanged.
                            GetResults(Myfile.FileName)
                            lblStatus.Visible = False
                            MsgBox("保存成功")
                        Catch ex As Exception
                            lblStatus.Visible = False
                            MsgBox(ex.Message)
                        End Try
                    End If
                Else
                    MsgBox("文件为空")
                End If
            End If

        End If

        Myfile.Dispose()
    End Sub

    ''' <summary>
    ''' Runs one branch chosen by the radio buttons. Both build "Select &lt;fields&gt; From
    ''' schema.table where k1=? and k2=? " with one positional placeholder per checked key, prepare
    ''' it once, then execute it for each line of values and write the matching rows to path.
    ''' </summary>
    Private Sub GetResults(ByVal path As String)
        Dim OutPut As String
        Dim arrC As String()
        Dim keyNames As String()

        If RdoinputValue.Checked = True Then
            mySQL = "Select " & Optfields(chkOutputField) & " From " & cboDB.SelectedItem.ToString.Trim & "." & Trim(cboTable.SelectedItem) & " where "
            OutPut = Nothing
            For i As Integer = 0 To chkQueryField.CheckedItems.Count - 1
                ' Each checked key reads "name (type)"; the first piece of the split, trimmed,
                ' serves as the column name in the condition and as the parameter name.
                arrC = chkQueryField.CheckedItems(i).ToString.Split("()")
                mySQL &= arrC(0).Trim & "=? and "
                OutPut &= arrC(0) & ","
            Next i
            OutPut = OutPut.Substring(0, OutPut.Length - 1)
            keyNames = OutPut.Split(",")

            ' Drops the trailing "and " (four characters): "where K1=? and K2=? and " becomes
            ' "where K1=? and K2=? ".
            mySQL = mySQL.Substring(0, mySQL.Length - 4)
            Me.Cursor = Cursors.WaitCursor
            Using objData As New DAClass(UserID, PassWord, PortNo, DataBase, HostName)
                With objData
                    .SQL = mySQL
                    .InitializeCommand()
                    .OpenConnection()
                    ' Parameters are added in the same order as the ? marks, since OleDb binds
                    ' placeholders by position; the names only serve to find each parameter when
                    ' values are set.
                    For i As Integer = 0 To keyNames.Length - 1
                        .AddParameter(keyNames(i), Nothing)
                    Next i
                    Using SteWrite As New IO.StreamWriter(path)
                        ' The header line repeats the select list, so it reads "*" when no output
                        ' field is checked.
                        SteWrite.WriteLine(Optfields(chkOutputField))
                        For i As Integer = 0 To txtInputValue.Lines.Count - 1
                            Dim strArray As String() = txtInputValue.Lines(i).Split(",")
                            ' Blank or whitespace-only lines, and lines with fewer values than
                            ' keys, are skipped.
                            If txtInputValue.Lines(i).Trim <> Nothing AndAlso strArray.Length >= keyNames.Length Then
                                ' One value per key; extra values on a later line are left out.
                                For j As Integer = 0 To keyNames.Length - 1
                                    ' Value j goes to key j: with keys K1,K2 and the line "1001,
                                    ' X", the parameters become "1001" and "X".
                                    objData.Command.Parameters(keyNames(j)).Value = strArray(j).Trim
                                Next j
                                MydbReader = objData.Command.ExecuteReader
                                ' Each result row is written as its field values joined by commas,
                                ' without a trailing comma.
                                While MydbReader.HasRows AndAlso MydbReader.Read()
                                    OutPut = Nothing
                                    For k As Integer = 0 To MydbReader.FieldCount - 1
                                        OutPut &= MydbReader.Item(k).ToString & ","
                                    Next
                                    OutPut = OutPut.Substring(0, OutPut.Length - 1)
                                    SteWrite.WriteLine(OutPut)
                                End While
                                ' The reader is closed before the next line runs the same command
                                ' again on the same connection.
                                MydbReader.Close()
                            End If

                        Next i
                        MydbReader = Nothing
                        .CloseConnection()
                        SteWrite.Close()
                    End Using
                End With
            End Using
            Me.Cursor = Cursors.Default
        End If
        If RdoSelectValueFile.Checked Then
            ' Same statement and parameters as the typed branch; only the source of the values
            ' differs.
            mySQL = "Select " & Optfields(chkOutputField) & " From " & cboDB.SelectedItem.ToString.Trim & "." & Trim(cboTable.SelectedItem) & " where "
            Dim str As String()
            OutPut = Nothing
            For i As Integer = 0 To chkQueryField.CheckedItems.Count - 1
                arrC = chkQueryField.CheckedItems(i).ToString.Split("()")
                mySQL &= arrC(0).Trim & "=? and "
                OutPut &= arrC(0) & ","
            Next i
            OutPut = OutPut.Substring(0, OutPut.Length - 1)
            keyNames = OutPut.Split(",")
            mySQL = mySQL.Substring(0, mySQL.Length - 4)
            Try
                Me.Cursor = Cursors.WaitCursor
                Using objData As New DAClass(UserID, PassWord, PortNo, DataBase, HostName)
                    With objData
                        .SQL = mySQL
                        .InitializeCommand()
                        .OpenConnection()
                        For op As Integer = 0 To keyNames.Length - 1
                            .AddParameter(keyNames(op), Nothing)
                        Next
                        Using SteWrite As New IO.StreamWriter(path)
                            SteWrite.WriteLine(Optfields(chkOutputField))
                            Using Readfile As New IO.StreamReader(txtSelectValueFile.Text.Trim)
                                ' btnsubmit has already checked that the file has a first line.
                                ' Only this first line is trimmed before splitting; later lines
                                ' are split as read, and each value is trimmed.
                                OutPut = Readfile.ReadLine.Trim
                                While OutPut IsNot Nothing
                                    ' The line is split before the row loop because OutPut is
                                    ' reused for each output row below and then reloaded from the
                                    ' file. As with typed values, blank lines and lines with fewer
                                    ' values than keys are skipped, and extra values left out.
                                    str = OutPut.Split(",")
                                    If OutPut.Trim <> Nothing AndAlso str.Length >= keyNames.Length Then
                                        For t As Integer = 0 To keyNames.Length - 1
                                            .Command.Parameters(keyNames(t)).Value = str(t).Trim
                                        Next
                                        MydbReader = .Command.ExecuteReader
                                        While MydbReader.HasRows AndAlso MydbReader.Read()
                                            OutPut = Nothing
                                            For m As Integer = 0 To MydbReader.FieldCount - 1
                                                OutPut &= MydbReader.Item(m).ToString & ","
                                            Next
                                            OutPut = OutPut.Substring(0, OutPut.Length - 1)
                                            SteWrite.WriteLine(OutPut)
                                            OutPut = Nothing
                                        End While
                                        MydbReader.Close()
                                        MydbReader = Nothing
                                    End If
                                    ' Nothing at the end of the file ends the loop.
                                    OutPut = Readfile.ReadLine
                                End While
                            End Using
                        End Using
                    End With
                End Using
            Catch ex As Exception
                ' Rethrown with only the message, which btnsubmit shows in a message box.
                Throw New System.Exception(ex.Message)
            Finally
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub


    ''' <summary>
    ''' Used when txtother has text: a fresh statement is built and prepared for every typed line,
    ''' with the extra text appended after the key conditions, so that text must supply a condition
    ''' to follow the trailing "and ". E.g. key K1, extra text "STATUS='A'" and line "1001" give
    ''' "Select A From S.T where K1=? and STATUS='A'" with K1 bound to 1001.
    ''' </summary>
    Private Sub getOtherResults(ByVal path As String)
        Try
            Dim OutPut As String
            Dim arrC As String()

            Me.Cursor = Cursors.WaitCursor
            Using objData As New DAClass(UserID, PassWord, PortNo, DataBase, HostName)
                ' One connection serves all lines, while the command is rebuilt for each line.
                objData.OpenConnection()
                Using SteWrite As New IO.StreamWriter(path)
                    SteWrite.WriteLine(Optfields(chkOutputField))
                    For i As Integer = 0 To txtInputValue.Lines.Count - 1
                        Dim strArray As String() = txtInputValue.Lines(i).Split(",")
                        If txtInputValue.Lines(i).Trim <> Nothing AndAlso strArray.Length >= chkQueryField.CheckedItems.Count Then
                            mySQL = "Select " & Optfields(chkOutputField) & " From " & cboDB.SelectedItem.ToString.Trim & "." & Trim(cboTable.SelectedItem) & " where "
                            For j As Integer = 0 To chkQueryField.CheckedItems.Count - 1
                                arrC = chkQueryField.CheckedItems(j).ToString.Split("()")
                                mySQL &= arrC(0).Trim & "=? and "

                            Next j
                            ' The extra text is appended unchanged after the final "and ".
                            mySQL &= txtother.Text
                            objData.SQL = mySQL
                            objData.InitializeCommand()
                            For j As Integer = 0 To chkQueryField.CheckedItems.Count - 1
                                arrC = chkQueryField.CheckedItems(j).ToString.Split("()")
                                objData.AddParameter(arrC(0), Nothing)
                                ' Values are taken by key position; a line with fewer values
                                ' than checked keys was skipped above.
                                objData.Command.Parameters(arrC(0)).Value = strArray(j).Trim
                            Next j
                            MydbReader = objData.Command.ExecuteReader
                            While MydbReader.HasRows AndAlso MydbReader.Read()
                                OutPut = Nothing
                                For k As Integer = 0 To MydbReader.FieldCount - 1
                                    OutPut &= MydbReader.Item(k).ToString & ","
                                Next
                                OutPut = OutPut.Substring(0, OutPut.Length - 1)
                                SteWrite.WriteLine(OutPut)
                            End While
                            MydbReader.Close()
                            MydbReader = Nothing
                            ' Cleared after each line; the next line calls InitializeCommand again
                            ' before adding its parameters.
                            objData.Command = Nothing
                        End If

                    Next i

                End Using
            End Using
        Catch ex As Exception
            ' As in GetResults, only the message is rethrown for btnsubmit to display; the cursor
            ' is reset in Finally.
            Throw New System.Exception(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the SQL box in step with the output field list. E.g. "Select * From S.T Where X=1"
    ''' with A and B checked becomes "Select A,B From S.T Where X=1".
    ''' </summary>
    Private Sub chkOutputField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOutputField.SelectedIndexChanged
        ' The keyword From is found in any case, but not inside a name such as FROM_DATE.
        Dim keyword As RegularExpressions.Match = RegularExpressions.Regex.Match(txtInputSql.Text, "\bFrom\b", RegularExpressions.RegexOptions.IgnoreCase)
        ' With empty SQL text, or text without From, a template ending in "Where " is built from
        ' the current schema and table.
        If txtInputSql.Text.Trim = Nothing OrElse Not keyword.Success Then
            txtInputSql.Text = "Select " & Optfields(chkOutputField) & " From " & cboDB.SelectedItem.ToString.Trim & "." & cboTable.SelectedItem.ToString.Trim & " Where "
        Else
            ' The select list is replaced and the rest of the text, from the keyword on, is kept.
            Dim subsql As String = txtInputSql.Text.Substring(keyword.Index)
            txtInputSql.Text = "Select " & Optfields(chkOutputField) & " " & subsql
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen path in txtSelectValueFile; btnsubmit and GetResults read the values from
    ''' that path.
    ''' </summary>
    Private Sub btnSelectValueFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectValueFile.Click
        Dim OpenDialog As New OpenFileDialog
        With OpenDialog
            .Filter = "Txt File|*.txt"
        End With
        If OpenDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtSelectValueFile.Text = OpenDialog.FileName
        End If
        OpenDialog.Dispose()
    End Sub

    ''' <summary>
    ''' File mode enables the file picker and disables the extra-condition box, so getOtherResults
    ''' cannot be reached from file mode.
    ''' </summary>
    Private Sub RdoSelectValueFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoSelectValueFile.CheckedChanged
        If RdoSelectValueFile.Checked = True Then
            btnSelectValueFile.Enabled = True
            txtother.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Typed mode reverses this: the file picker is disabled and the extra-condition box enabled.
    ''' </summary>
    Private Sub RdoinputValue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoinputValue.CheckedChanged
        If RdoinputValue.Checked = True Then
            btnSelectValueFile.Enabled = False
            txtother.Enabled = True
        End If
    End Sub
End Class
