Imports System.Xml
Imports System.IO
Imports System.Xml.Serialization
Imports System.Xml.Linq

Public Class Record
    Inherits BaseXML
    Public ConnName As String
    Public HostName As String
    Public DataBase As String
    Public PortNo As String
    Public UserID As String
    Public PassWord As String

End Class

''' <summary>
''' Every method reads or rewrites record.xml relative to the current working directory, not the
''' executable's folder.
''' </summary>
Public Class xmlOpt
    Dim xel As XElement
    Dim rootNode As XElement
    Dim xdoc As XDocument
    Dim path As String = ".\record.xml"


    Public Sub New()

    End Sub
    ''' <summary>
    ''' The way to create the xml file
    ''' </summary>
    ''' <param name="ConnName"></param>
    ''' <param name="HostName"></param>
    ''' <param name="DataBase"></param>
    ''' <param name="PortNo"></param>
    ''' <param name="UserID"></param>
    ''' <param name="PassWord"></param>
    ''' <remarks></remarks>
    Public Sub xmlWrite(ByVal ConnName As String, ByVal HostName As String, ByVal DataBase As String, ByVal PortNo As String, ByVal UserID As String, ByVal PassWord As String)
        ' Overwrites the file with a single Record, with an ID as CreateXml gives it, so
        ' ModifyNode and DeleteNode can match it.
        Dim xmlWSet As New XmlWriterSettings
        xmlWSet.Indent = True
        xmlWSet.NewLineOnAttributes = True
        Using xmlW As XmlWriter = XmlWriter.Create(".\record.xml", xmlWSet)
            xmlW.WriteStartElement("Table1")
            xmlW.WriteStartElement("Record")
            xmlW.WriteAttributeString("ID", Guid.NewGuid.ToString.ToUpper)
            xmlW.WriteElementString("ConnName", ConnName)
            xmlW.WriteElementString("HostName", HostName)
            xmlW.WriteElementString("DataBase", DataBase)
            xmlW.WriteElementString("PortNo", PortNo)
            xmlW.WriteElementString("UserID", UserID)
            xmlW.WriteElementString("PassWord", PassWord)
            xmlW.WriteEndElement()
        End Using
    End Sub
    ''' <summary>
    ''' the way using the xml file
    ''' </summary>
    ''' <param name="ConnName"></param>
    ''' <param name="HostName"></param>
    ''' <param name="DataBase"></param>
    ''' <param name="PortNo"></param>
    ''' <param name="UserID"></param>
    ''' <param name="PassWord"></param>
    ''' <remarks></remarks>
    Public Sub CreateXml(ByVal ConnName As String, ByVal HostName As String, ByVal DataBase As String, ByVal PortNo As String, ByVal UserID As String, ByVal PassWord As String)
        ' Replaces any existing file with a Table1 root holding only this record; AppendNode keeps
        ' the existing ones.
        Try
            ' The ID is a new GUID in upper-case 36-character form (8-4-4-4-12 hex digits with
            ' hyphens), and lookups compare it exactly.
            xel = New XElement("Table1",
                               New XElement("Record",
                                            New XAttribute("ID", Guid.NewGuid.ToString.ToUpper),
                                            New XElement("ConnName", ConnName),
                                            New XElement("HostName", HostName),
                                            New XElement("DataBase", DataBase),
                                            New XElement("UserID", UserID),
                                            New XElement("PortNo", PortNo),
                                            New XElement("PassWord", PassWord)
                                            ))
            xel.Save(path)
            xel = Nothing
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' the way to add the node
    ''' </summary>
    ''' <param name="ConnName"></param>
    ''' <param name="HostName"></param>
    ''' <param name="DataBase"></param>
    ''' <param name="PortNo"></param>
    ''' <param name="UserID"></param>
    ''' <param name="PassWord"></param>
    ''' <remarks></remarks>
    Public Sub AppendNode(ByVal ConnName As String, ByVal HostName As String, ByVal DataBase As String, ByVal PortNo As String, ByVal UserID As String, ByVal PassWord As String)
        Try
            ' The file must already exist and have a root element; the new Record becomes a direct
            ' child of that root.
            rootNode = XElement.Load(path)
            Dim xdoc As XElement = New XElement("Record",
                               New XAttribute("ID", Guid.NewGuid.ToString.ToUpper),
                               New XElement("ConnName", ConnName),
                               New XElement("HostName", HostName),
                               New XElement("DataBase", DataBase),
                               New XElement("UserID", UserID),
                               New XElement("PortNo", PortNo),
                               New XElement("PassWord", PassWord)
                               )
            rootNode.Add(xdoc)
            rootNode.Save(path)
            rootNode = Nothing
            xdoc = Nothing
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The way to modify the Node
    ''' </summary>
    ''' <param name="ConnName"></param>
    ''' <param name="HostName"></param>
    ''' <param name="DataBase"></param>
    ''' <param name="PortNo"></param>
    ''' <param name="UserID"></param>
    ''' <param name="PassWord"></param>
    ''' <remarks></remarks>
    Public Sub ModifyNode(ByVal ConnName As String, ByVal HostName As String, ByVal DataBase As String, ByVal PortNo As String, ByVal UserID As String, ByVal PassWord As String, ByVal id As String)
        Try
            rootNode = XElement.Load(path)
            ' Exact, case-sensitive match on ID, so pass the upper-case form; every Record this
            ' class writes has an ID attribute.
            Dim xel1 = From target As XElement In rootNode.Descendants("Record")
                     Where target.Attribute("ID").Value = id
                     Select target
            ' Every matching Record is updated, and each must have all six child elements. With no
            ' match, the file is still rewritten unchanged.
            For Each xe As XElement In xel1
                xe.Element("ConnName").SetValue(ConnName)
                xe.Element("DataBase").SetValue(DataBase)
                xe.Element("HostName").SetValue(HostName)
                xe.Element("UserID").SetValue(UserID)
                xe.Element("PortNo").SetValue(PortNo)
                xe.Element("PassWord").SetValue(PassWord)
            Next
            rootNode.Save(path)
            rootNode = Nothing
            xel1 = Nothing


        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The way to delete the specific node
    ''' </summary>
    ''' <param name="id"></param>
    ''' <remarks></remarks>
    Public Sub DeleteNode(ByVal id As String)
        Try
            rootNode = XElement.Load(path)
            Dim xel1 = From target As XElement In rootNode.Descendants("Record")
                     Where target.Attribute("ID").Value = id
                     Select target
            ' Remove copies the matches into a list before detaching them, so removing does not
            ' disturb the running query.
            xel1.Remove()
            rootNode.Save(path)
            rootNode = Nothing
            xel1 = Nothing
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub
End Class
''' <summary>
''' The base class to help save the objects to the xml file
''' </summary>
''' <remarks></remarks>
Public Class BaseXML

    Public Sub SaveXml(ByVal FileName As String)
        'create temp file
        Dim s As String = FileName + ".tmp"
        Dim fi As FileInfo = New FileInfo(s)
        ' Clears a temp file left over from an earlier save.
        If fi.Exists Then fi.Delete()
        Dim stream As FileStream = New FileStream(s, FileMode.Create)
        'create a file to save xml
        SaveXml(stream)
        stream.Close()
        'copy the temp file to filename 
        fi.CopyTo(FileName, True)
        fi.Delete()
    End Sub

    Private Sub SaveXml(ByVal stream As FileStream)
        ' Uses the runtime type, so derived classes such as Table1 serialise their own members.
        Dim serial As XmlSerializer = New XmlSerializer(Me.GetType)
        serial.Serialize(stream, Me)
    End Sub

    Public Shared Function Load(ByVal filename As String, ByVal newtype As Type) As Object
        Dim fi As FileInfo = New FileInfo(filename)
        ' A missing file yields a fresh empty instance; newtype needs a public parameterless
        ' constructor.
        If Not fi.Exists Then
            Return Activator.CreateInstance(newtype)
        End If
        Using stream As FileStream = New FileStream(filename, FileMode.Open)
            ' The caller casts the result; newtype must match the file's root element or
            ' deserialisation throws, and the file is closed either way.
            Dim obj As Object = Load(stream, newtype)
            Return obj
        End Using
    End Function

    Private Shared Function Load(ByVal stream As Stream, ByVal newtype As Type) As Object
        Dim xs As XmlSerializer = New XmlSerializer(newtype)
        Dim obj As Object = xs.Deserialize(stream)
        Return obj
    End Function
End Class
Public Class Table1
    Inherits BaseXML
    ''' <summary>
    ''' Items is hidden from the serialiser; the Record array property is what is written and read.
    ''' </summary>
    <XmlIgnore()> _
    Public Items As System.Collections.ArrayList = New System.Collections.ArrayList

    Public Function AddRecord() As Record
        Dim t As Record = New Record
        ' The returned Record is already in Items, so filling in its fields updates the table.
        Items.Add(t)
        Return t
    End Function

    Public Property Record() As Record()
        Get
            ' With no items this is New Record(-1) {}, an empty array; Items must hold only Record
            ' objects for CopyTo to succeed.
            Dim arr As Record() = New Record(Items.Count - 1) {}
            Items.CopyTo(arr)
            ' A new array is returned each time; assign the property to change membership, though
            ' the Record objects themselves are shared.
            Return arr
        End Get
        Set(ByVal Value As Record())
            Items.Clear()
            ' Assigning Nothing leaves Items empty.
            If Not Value Is Nothing Then
                For Each om As Record In Value
                    Items.Add(om)
                Next
            End If
        End Set
    End Property

End Class
