<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ConnectionTests
    ''' <summary>
    ''' The items are DataRowView rows with a ConnName column, so the names include the "Select
    ''' Node" placeholder that the tests expect first.
    ''' </summary>
    Private Shared Function Names(ByVal main As DataQuery) As String()
        Return main.cboName.Items.Cast(Of DataRowView).Select(Function(r) r("ConnName").ToString).ToArray()
    End Function

    ''' <summary>
    ''' Reads record.xml again from the folder NewFolder made current, so each use sees what the
    ''' last click wrote.
    ''' </summary>
    Private Shared Function Records() As XElement()
        Return XElement.Load("record.xml").Elements("Record").ToArray()
    End Function

    ''' <summary>
    ''' Xvfb has no window manager to make the main window active again once a dialog closes.
    ''' </summary>
    Private Shared Sub Activated(ByVal main As DataQuery)
        ' OnActivated is a protected Form method, hence the NonPublic and Instance flags; invoking
        ' it raises Activated on main, where the list is reloaded after AddCon.Saved sets
        ' Module1.Activated.
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub StartListsTheSavedConnections()
        ' Both records exist before the window opens, so the list is filled at start-up without
        ' any activation.
        SavedConnections("one", "two")
        Using main As New DataQuery
            main.Show()
            Assert.Equal({"Select Node", "one", "two"}, Names(main))
            ' The status strip shows today's date in the same current-culture short form that CStr
            ' gives.
            Assert.Equal(CStr(Today), main.ToolStripDate.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutRecordAsksForAConnection()
        NewFolder()
        Using modal As New Modal, main As New DataQuery
            main.Show()
            ' Processes the messages queued by Show before the recorded replies are checked.
            Application.DoEvents()
            Assert.Equal({"找不到连接，请添加"}, modal.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub AddedConnectionsAreSavedAndListed()
        NewFolder()
        ' Each answer expects the new-connection layout, where only btnNew shows; database, user
        ' and password stay empty.
        Dim fill = Function(name As String) _
            Sub(dialog As Form)
                Dim addCon = DirectCast(dialog, AddCon)
                Assert.True(addCon.btnNew.Visible)
                Assert.False(addCon.btnSave.Visible OrElse addCon.btnDelete.Visible)
                addCon.txtConnName.Text = name
                addCon.txtHostName.Text = Host
                addCon.txtPortNo.Text = Port
                addCon.btnNew.PerformClick()
            End Sub
        ' Answers are used in queue order, so the first dialog saves "first" and the second saves
        ' "second".
        Using modal As New Modal(fill("first"), fill("second")), main As New DataQuery
            main.Show()
            main.添加新连接ToolStripMenuItem.PerformClick()
            ' With no record.xml yet, the click went through CreateXml, which made the file.
            Assert.True(File.Exists("record.xml"))
            ' The file now exists, so this click goes through AppendNode.
            main.添加新连接ToolStripMenuItem.PerformClick()
            Assert.Equal({"first", "second"}, Records.Select(Function(r) r.Element("ConnName").Value))
            Assert.Equal(Port, Records(1).Element("PortNo").Value)
            Assert.All(Records, Sub(r) Assert.Matches("^[0-9A-F-]{36}$", r.Attribute("ID").Value))
            ' The list is not refreshed until the main window is activated again.
            Activated(main)
            Assert.Equal({"Select Node", "first", "second"}, Names(main))
        End Using
    End Sub

    <Fact>
    Public Sub EditedConnectionIsRewrittenAndDeletedOneRemoved()
        SavedConnections("one", "two", "three")
        ' The IDs are taken before editing to show that Save and Delete leave the other records'
        ' IDs alone.
        Dim ids = Records.Select(Function(r) r.Attribute("ID").Value).ToArray()
        Dim edit = Sub(dialog As Form)
                       Dim addCon = DirectCast(dialog, AddCon)
                       Assert.False(addCon.btnNew.Visible)
                       ' The password is User as well, because SavedConnections passes User for
                       ' both fields.
                       Assert.Equal({"two", Host, DataBase, Port, User, User},
                                    {addCon.txtConnName.Text, addCon.txtHostName.Text, addCon.txtDataBase.Text, addCon.txtPortNo.Text, addCon.txtUserID.Text, addCon.txtPassWord.Text})
                       addCon.txtConnName.Text = "renamed"
                       addCon.btnSave.PerformClick()
                   End Sub
        Dim delete = Sub(dialog As Form) DirectCast(dialog, AddCon).btnDelete.PerformClick()
        Using modal As New Modal(edit, delete), main As New DataQuery
            main.Show()
            ' Index 2 is "two", since index 0 is the placeholder.
            main.cboName.SelectedIndex = 2
            main.连接设置ToolStripMenuItem1.PerformClick()
            ' A rename rewrites the record in place, keeping its position and its ID.
            Assert.Equal({"one", "renamed", "three"}, Records.Select(Function(r) r.Element("ConnName").Value))
            Assert.Equal(ids, Records.Select(Function(r) r.Attribute("ID").Value))
            Activated(main)
            ' After the reload, index 1 is "one"; deleting it leaves ids(1) and ids(2).
            main.cboName.SelectedIndex = 1
            main.连接设置ToolStripMenuItem1.PerformClick()
            Assert.Equal({ids(1), ids(2)}, Records.Select(Function(r) r.Attribute("ID").Value))
            ' No message means no exception reached the MsgBox handlers in AddCon.
            Assert.Empty(modal.Messages)
        End Using
        Dim xml As New xmlOpt
        xml.xmlWrite("written", Host, DataBase, Port, User, User)
        xml.AppendNode("appended", Host, DataBase, Port, User, User)
        xml.ModifyNode("kept", Host, DataBase, Port, User, User, Records(0).Attribute("ID").Value)
        xml.DeleteNode(Records(1).Attribute("ID").Value)
        ' Only "kept" remains, which shows xmlWrite replaced the two earlier records with one;
        ' ModifyNode then renamed "written" and DeleteNode removed "appended".
        Assert.Equal({"kept"}, Records.Select(Function(r) r.Element("ConnName").Value))
        Using modal As New Modal(delete), main As New DataQuery
            main.Show()
            main.cboName.SelectedIndex = 1
            main.连接设置ToolStripMenuItem1.PerformClick()
            Activated(main)
            ' Deleting the last record leaves no items at all, not even the placeholder.
            Assert.Empty(main.cboName.Items)
            main.连接设置ToolStripMenuItem1.PerformClick()
            ' A record file with no connections gives a different first reply from the missing
            ' file in EditWithNothingSavedAsksForAConnection.
            Assert.Equal({"还没有连接点，请添加", "无连接,请添加"}, modal.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub EditWithNothingSavedAsksForAConnection()
        NewFolder()
        Using modal As New Modal, main As New DataQuery
            main.Show()
            main.连接设置ToolStripMenuItem1.PerformClick()
            ' Without record.xml, start-up answers with the missing-file message and the menu
            ' click then answers with the no-connection one.
            Assert.Equal({"找不到连接，请添加", "无连接,请添加"}, modal.Messages)
        End Using
    End Sub
End Class
