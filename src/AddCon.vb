Public Class AddCon
    Dim ID As String '编辑中连接的ID
    Dim xml As New xmlOpt

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fills the boxes from the Record of that ConnName and keeps its ID. A name with no record,
    ''' such as the "Select Node" placeholder, leaves them empty.
    ''' </summary>
    Public Sub New(ByVal ConnName As String)
        InitializeComponent()
        Using ds As New DataSet
            ds.ReadXml(".\record.xml")
            If ds.Tables.Count = 0 Then Return
            For Each drData As DataRow In ds.Tables("record").Rows
                If drData("ConnName") = ConnName Then
                    ID = drData("ID")
                    txtConnName.Text = drData("ConnName")
                    txtHostName.Text = drData("HostName")
                    txtDataBase.Text = drData("DataBase")
                    txtPortNo.Text = drData("PortNo")
                    txtUserID.Text = drData("UserID")
                    txtPassWord.Text = drData("PassWord")
                    Exit For
                End If
            Next
        End Using
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Try
            If My.Computer.FileSystem.FileExists(".\record.xml") Then
                xml.AppendNode(txtConnName.Text, txtHostName.Text, txtDataBase.Text, txtPortNo.Text, txtUserID.Text, txtPassWord.Text)
            Else
                xml.CreateXml(txtConnName.Text, txtHostName.Text, txtDataBase.Text, txtPortNo.Text, txtUserID.Text, txtPassWord.Text)
            End If
            Saved()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            xml.ModifyNode(txtConnName.Text, txtHostName.Text, txtDataBase.Text, txtPortNo.Text, txtUserID.Text, txtPassWord.Text, ID)
            Saved()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            xml.DeleteNode(ID)
            Saved()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Tells DataQuery to reload its list when it is active again, and closes the dialog.
    ''' </summary>
    Private Sub Saved()
        Module1.Activated = True
        Me.Close()
    End Sub
End Class
