''' <summary>
''' Drives DataQuery against a live database reached through the ODBC-backed OleDb classes. Each
''' test builds a fresh schema with People, whose PERSON rows have IDs from 1 and a SCORE of ID plus
''' 0.5, then opens that schema with Browse and clicks through the window as a user would. Modal
''' records every message box and answers file dialogs through Modal.FileName, so the tests can
''' check both the exact replies and the files that get written. Submit covers the typed-value and
''' value-file lookups: it checks key and output fields by index, submits, and returns the saved
''' file's lines.
''' </summary>
Public Class DatabaseTests
    Private Shared Function Items(ByVal list As IEnumerable) As String()
        Return list.Cast(Of Object).Select(Function(i) i.ToString).ToArray()
    End Function

    Private Shared Function Grid(ByVal main As DataQuery) As String()
        ' Each grid row becomes its cell values joined by commas, so a one-column query gives just
        ' the values.
        Return main.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value.ToString))).ToArray()
    End Function

    <Fact>
    Public Sub BrowseListsSchemasTablesAndFields()
        People("t_browse", "ann")
        Using main = Browse("t_browse")
            Assert.Equal("当前主机-" & Host, main.ToolStripStatus.Text)
            Assert.Contains("T_BROWSE", Items(main.cboDB.Items))
            ' The schema list holds the test schema in uppercase and leaves out SYSCAT.
            Assert.DoesNotContain("SYSCAT", Items(main.cboDB.Items))
            Assert.Equal({"Select Table", "PERSON"}, Items(main.cboTable.Items))
            ' Query fields carry a DB2 type in parentheses (INT, VARCHAR, DOUBLE for integer,
            ' varchar and double precision); output fields show bare names.
            Assert.Equal({"ID (INT)", "NAME (VARCHAR)", "SCORE (DOUBLE)"}, Items(main.chkQueryField.Items))
            Assert.Equal({"ID", "NAME", "SCORE"}, Items(main.chkOutputField.Items))
        End Using
    End Sub

    <Fact>
    Public Sub QuotesInSchemaNamesStayInsideTheLiterals()
        ' The quoted name keeps its quote and lowercase on the server; finding its table and
        ' column shows the quote did not end the program's string literals.
        Run("drop schema if exists ""t_o'x"" cascade")
        Run("create schema ""t_o'x""")
        Run("create table ""t_o'x"".person (id integer)")
        Using main = Browse("t_o'x")
            Assert.Equal({"Select Table", "PERSON"}, Items(main.cboTable.Items))
            Assert.Equal({"ID"}, Items(main.chkOutputField.Items))
        End Using
    End Sub

    <Fact>
    Public Sub UnreachableDatabaseAnswersWithItsError()
        NewFolder()
        Dim xml As New xmlOpt
        ' Port 1 makes the connection fail when it is selected.
        xml.CreateXml("nowhere", Host, DataBase, "1", User, User)
        Using modal As New Modal, main As New DataQuery
            main.Show()
            main.cboName.SelectedIndex = 1
            ' Exactly one message appears, no schemas are listed, and the status goes back to
            ' Ready.
            Assert.Single(modal.Messages)
            Assert.Empty(main.cboDB.Items)
            Assert.Equal("Ready", main.ToolStripStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SelectAllTogglesAndFieldsWriteTheTemplate()
        People("t_pick", "ann")
        Using main = Browse("t_pick")
            main.btnSelectAll.PerformClick()
            Assert.Equal(3, main.chkOutputField.CheckedItems.Count)
            ' The first click checks all three fields and changes the caption to 取消; the second
            ' click clears them.
            Assert.Equal("取消", main.btnSelectAll.Text)
            main.btnSelectAll.PerformClick()
            Assert.Empty(main.chkOutputField.CheckedItems)
            main.chkOutputField.SetItemChecked(0, True)
            main.chkOutputField.SetItemChecked(2, True)
            main.chkOutputField.SelectedIndex = 2
            ' Changing the selection rebuilds the template from the checked fields in list order,
            ' here ID and SCORE.
            Assert.Equal("Select ID,SCORE From T_PICK.PERSON Where ", main.txtInputSql.Text)
            main.txtInputSql.Text &= "ID=1"
            main.chkOutputField.SetItemChecked(0, False)
            main.chkOutputField.SelectedIndex = 0
            ' Only the select list is replaced; the condition typed after Where is kept.
            Assert.Equal("Select SCORE From T_PICK.PERSON Where ID=1", main.txtInputSql.Text)
            main.txtInputSql.Text = "select * from t_pick.person"
            main.chkOutputField.SelectedIndex = 1
            ' With typed SQL, the text from its own "from" onward is kept as written, and only
            ' what comes before it becomes "Select SCORE".
            Assert.Equal("Select SCORE from t_pick.person", main.txtInputSql.Text)
            main.txtInputSql.Text = "select"
            main.chkOutputField.SelectedIndex = 2
            ' Text with no from clause gets the whole template again.
            Assert.Equal("Select SCORE From T_PICK.PERSON Where ", main.txtInputSql.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FirstHundredRowsFillTheGrid()
        People("t_first", Enumerable.Range(1, 120).Select(Function(i) "p" & i).ToArray())
        Using main = Browse("t_first")
            main.btnReturn.PerformClick()
            Assert.Equal(100, main.DataGridView1.Rows.Count)
            Assert.Equal("受影响记录 100", main.lblDataViewFileCount.Text)
            ' btnReturn caps the query with FETCH FIRST 100 ROWS ONLY, so 120 rows show as 100 and
            ' the label counts 100.
            Assert.Equal("Select * From T_FIRST.PERSON FETCH FIRST 100 ROWS ONLY", main.txtInputSql.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FreeSqlFillsTheGrid()
        People("t_free", "ann", "bob", "cid")
        Using modal As New Modal, main = Browse("t_free")
            main.txtInputSql.Text = "select name from t_free.person where id > 1 order by id"
            main.btnSqlQuery.PerformClick()
            Assert.Equal({"bob", "cid"}, Grid(main))
            Assert.Equal("受影响记录 2", main.lblDataViewFileCount.Text)
            ' Rows 2 and 3 match, and the query ends with a single 查询结束 message.
            Assert.Equal({"查询结束"}, modal.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesHeaderAndRows()
        People("t_export", "ann", "bob")
        Dim target = Path.Combine(NewFolder(), "out.csv")
        Using modal As New Modal(Modal.FileName(target)), main = Browse("t_export")
            main.btnReturn.PerformClick()
            main.btnextFile.PerformClick()
            ' Export ends every field with a comma, header included; case is ignored so the header
            ' matches however the server cases column names.
            Assert.Equal({"ID,NAME,SCORE,", "1,ann,1.5,", "2,bob,2.5,"}, File.ReadAllLines(target), StringComparer.OrdinalIgnoreCase)
            Assert.Equal({"保存成功"}, modal.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' Checks keys, types values and output fields, then submits and answers the save dialog.
    ''' </summary>
    Private Shared Function Submit(ByVal main As DataQuery, ByVal keys As Integer(), ByVal values As String, ByVal outputs As Integer()) As String()
        ' A new file per call keeps lines from an earlier submit out of the result.
        Dim target = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".txt")
        For Each k In keys
            main.chkQueryField.SetItemChecked(k, True)
        Next
        For Each o In outputs
            main.chkOutputField.SetItemChecked(o, True)
        Next
        ' One line per lookup, with values separated by commas in the order the key fields are
        ' checked.
        main.txtInputValue.Text = values
        Using modal As New Modal(Modal.FileName(target))
            main.btnsubmit.PerformClick()
            Assert.Equal({"保存成功"}, modal.Messages)
        End Using
        Return File.ReadAllLines(target)
    End Function

    <Fact>
    Public Sub TypedValuesWriteEveryMatchingRow()
        People("t_typed", "ann", "bob", "cid", "bob")
        Using main = Browse("t_typed")
            ' With key NAME, the blank line is skipped and bob matches rows 2 and 4; this header
            ' has no trailing comma, unlike the export.
            Assert.Equal({"ID,NAME", "1,ann", "2,bob", "4,bob"}, Submit(main, {1}, "ann" & vbCrLf & vbCrLf & "bob", {0, 1}))
        End Using
    End Sub

    <Fact>
    Public Sub TwoKeysBindTheirValuesInOrder()
        People("t_twokeys", "ann", "bob", "bob")
        Using main = Browse("t_twokeys")
            ' Keys ID then NAME: "3, bob" matches row 3 despite the space, "2" has too few values,
            ' and "1,bob" matches nothing because row 1 is ann, so only 3 is written and no error
            ' appears.
            Assert.Equal({"ID", "3"}, Submit(main, {0, 1}, "3, bob" & vbCrLf & "2" & vbCrLf & "1,bob", {0}))
        End Using
    End Sub

    <Fact>
    Public Sub OtherConditionNarrowsTheRows()
        People("t_other", "ann", "bob", "cid", "bob")
        Using main = Browse("t_other")
            main.txtother.Text = "score > 3"
            ' Rows 1 to 4 score 1.5 to 4.5; "2,bob" finds row 2, but 2.5 fails score > 3, so only
            ' row 4 is written.
            Assert.Equal({"ID", "4"}, Submit(main, {0, 1}, "2,bob" & vbCrLf & "1" & vbCrLf & "4,bob", {0}))
        End Using
    End Sub

    <Fact>
    Public Sub TypedLookupChecksAnswerWithTheirMessages()
        People("t_checks", "ann")
        Using main = Browse("t_checks")
            ' Every check runs its set-up on the same window, so settings carry over from one
            ' check to the next.
            Dim said = Function(setUp As Action)
                           setUp()
                           Using modal As New Modal
                               main.btnsubmit.PerformClick()
                               Return modal.Messages.Single()
                           End Using
                       End Function
            ' The checks are hit in turn: no key, then no value, then one key with two values,
            ' then no output field.
            Assert.Equal("请选择查询关键字", said(Sub() main.txtInputValue.Text = "1"))
            Assert.Equal("请输入查询值", said(Sub()
                                            main.chkQueryField.SetItemChecked(0, True)
                                            main.txtInputValue.Text = ""
                                        End Sub))
            Assert.Equal("查询关键字段数和查询值不符", said(Sub() main.txtInputValue.Text = "1,ann"))
            Assert.Equal("请选择输出字段", said(Sub() main.txtInputValue.Text = "1"))
            main.chkOutputField.SetItemChecked(0, True)
            main.txtInputValue.Text = "x"
            Using modal As New Modal(Modal.FileName(Path.Combine(NewFolder(), "out.txt")))
                main.btnsubmit.PerformClick()
                ' The value x for the integer ID key ends with one message that is not the save
                ' message.
                Assert.DoesNotContain("保存成功", modal.Messages.Single())
            End Using
            Assert.False(main.lblStatus.Visible)
            ' After the failure the busy label is hidden again and the cursor restored.
            Assert.Equal(Cursors.Default, main.Cursor)
        End Using
    End Sub

    <Fact>
    Public Sub ValueFileWritesEveryMatchingRow()
        People("t_file", "ann", "bob", "cid")
        Dim values = Path.Combine(NewFolder(), "values.txt")
        ' The lines are "3 " with a trailing space, a blank line, "2,x" with an extra value, and
        ' "1".
        File.WriteAllLines(values, {"3 ", "", "2,x", "1"})
        Using main = Browse("t_file")
            main.RdoSelectValueFile.Checked = True
            Using modal As New Modal(Modal.FileName(values))
                ' The open dialog is answered with the path, which then shows in
                ' txtSelectValueFile.
                main.btnSelectValueFile.PerformClick()
            End Using
            Assert.Equal(values, main.txtSelectValueFile.Text)
            ' Rows come out in file order (cid, bob, ann): the trailing space is dropped, the
            ' blank line skipped, and "2,x" still matches bob; the text box stays empty because
            ' the file supplies the values.
            Assert.Equal({"NAME", "cid", "bob", "ann"}, Submit(main, {0}, "", {1}))
        End Using
    End Sub

    <Fact>
    Public Sub ValueFileChecksAnswerWithTheirMessages()
        People("t_nofile", "ann")
        Using modal As New Modal, main = Browse("t_nofile")
            main.RdoSelectValueFile.Checked = True
            ' File mode with no path chosen gives 请选择文件, and an empty file gives 文件为空.
            main.btnsubmit.PerformClick()
            Dim empty = Path.Combine(NewFolder(), "empty.txt")
            File.WriteAllText(empty, "")
            main.txtSelectValueFile.Text = empty
            main.btnsubmit.PerformClick()
            Assert.Equal({"请选择文件", "文件为空"}, modal.Messages)
        End Using
    End Sub
End Class
