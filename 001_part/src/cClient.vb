' Keeps client entries under the Clients element of the computers file. Each client is a child
' element named after the client, holding a Request element with a date. Each method loads the
' file, changes the Clients children and saves it again, so calls see each other's changes only
' through the file.
Imports Microsoft.VisualBasic
Imports System.Xml


Public Class cClient

    Private _name As String
    Public Property name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = Value
        End Set
    End Property
    Private _datum As DateTime
    Public Property datum() As DateTime
        Get
            Return _datum
        End Get
        Set(ByVal value As DateTime)
            _datum = Value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Creating a client with a name and date writes it to the file at once.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal datum As DateTime)
        saveClient(name, datum)
    End Sub
    ''' <summary>
    ''' The client name becomes an element name, so it must be a valid XML name or CreateElement
    ''' throws. The date is written as a four-digit year, month and day joined by hyphens, with no
    ''' time.
    ''' </summary>
    Public Sub saveClient(ByVal name As String, ByVal datum As DateTime)
        Dim xDoc As New XmlDocument()
        xDoc.XmlResolver = Nothing
        xDoc.Load(Globals.getServerpath() & "VisendoMCSComputers.XML")
        Dim xRoot As XmlNode = xDoc.GetElementsByTagName("Clients")(0)
        Dim xNodeSw As XmlNode = xDoc.CreateElement(name)
        Dim xEle As XmlNode = xDoc.CreateElement("Request")
        xEle.InnerText = Format(DateTime.Parse(datum), "yyyy-MM-dd")
        xNodeSw.AppendChild(xEle)
        xRoot.AppendChild(xNodeSw)

        xDoc.Save(Globals.getServerpath() & "VisendoMCSComputers.XML")
    End Sub
    Public Sub UpdateClient(ByVal oldname As String, ByVal olddate As Date, ByVal newname As String, ByVal newdate As Date)
        Dim xDoc As New XmlDocument
        xDoc.XmlResolver = Nothing
        xDoc.Load(Globals.getServerpath & "VisendoMCSComputers.XML")
        Dim xNode As XmlNodeList = xDoc.GetElementsByTagName("Clients")
        ' Only the first child whose element name and Request text both match is replaced, in the
        ' same position. The file is saved only when a match exists.
        For i As Integer = 0 To xNode(0).ChildNodes.Count - 1
            If xNode(0).ChildNodes(i).Name = oldname AndAlso xNode(0).ChildNodes(i).ChildNodes(0).InnerText = olddate Then
                Dim tNodeSw As XmlNode = xDoc.CreateElement(newname)
                Dim xEle As XmlNode = xDoc.CreateElement("Request")
                xEle.InnerText = Format(DateTime.Parse(newdate), "yyyy-MM-dd")
                tNodeSw.AppendChild(xEle)
                xNode(0).ReplaceChild(tNodeSw, xNode(0).ChildNodes(i))
                xDoc.Save(Globals.getServerpath & "VisendoMCSComputers.XML")
                Exit For
            End If
        Next
    End Sub

    Public Sub removeClient(ByVal name As String)
        Dim xDoc As New XmlDocument
        xDoc.XmlResolver = Nothing
        xDoc.Load(Globals.getServerpath & "VisendoMCSComputers.XML")
        ' The tag search covers the whole document, so the first element with that name anywhere
        ' is taken and then removed from Clients.
        Dim SelectbyName As XmlNodeList = xDoc.GetElementsByTagName(name)

        Dim xNode As XmlNode = SelectbyName(0)

        xDoc.GetElementsByTagName("Clients")(0).RemoveChild(xNode)
        xDoc.Save(Globals.getServerpath & "VisendoMCSComputers.XML")
    End Sub
End Class
