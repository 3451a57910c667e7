Imports PelraVo
Imports System.Xml

Public Class cTraining
    ''' <summary>
    ''' One manager instance is shared by every Learning object in the process. The lists loaded by
    ''' Learninglists.GetLearningList are therefore the same ones that LearnItem adds to and that
    ''' save writes out.
    ''' </summary>
    Private Shared learn As New CLearningFilterMgr()

    Public Class Training

        Public Class Traininglist
            Inherits List(Of TrainingItem)

            ''' <summary>
            ''' Attributes are read by position, not by name, so this depends on the order in which
            ''' save writes them: filename, sender, mail, subject, date, time, size. Items are
            ''' appended to the list as it already stands, so a second call doubles the contents.
            ''' The untyped return value is this same list.
            ''' </summary>
            Public Function LoadList()
                Dim xmlReader As XmlReader = New XmlTextReader(Globals.getServerpath & "Training\VisendoMCSTraining.xml")
                Dim item As TrainingItem
                With xmlReader
                    Do While .Read
                        ' End tags carry no attributes, and neither do the emptied elements left
                        ' by DeleteLearnEntryFromXML. So only complete Message start tags become
                        ' items.
                        If .Name = "Message" AndAlso .HasAttributes Then
                            item = New TrainingItem
                            item.filename = .GetAttribute(0)
                            item.sender = .GetAttribute(1)
                            item.Mail = .GetAttribute(2)
                            item.Subject = .GetAttribute(3)
                            item.Datum = DateTime.Parse(.GetAttribute(4))
                            item.Time = DateTime.Parse(.GetAttribute(5))
                            ' The attribute string is converted to Integer implicitly, so a
                            ' non-numeric size throws and ends the load.
                            item.Size = .GetAttribute(6)
                            Me.Add(item)
                        End If

                    Loop
                    .Close()
                End With

                Return Me

            End Function

            ''' <summary>
            ''' save appends a new Message element on each call rather than updating an existing
            ''' one, so this writes every item in the list to the file once more.
            ''' </summary>
            Public Sub SaveList()
                For Each item As TrainingItem In Me

                    item.save()
                Next
            End Sub

            ''' <summary>
            ''' Matches on the first attribute, which save writes as the filename. RemoveAll strips
            ''' the attributes and children but leaves an empty Message element in place, which
            ''' LoadList then skips. Every matching element is cleared, not only the first.
            ''' </summary>
            Public Sub DeleteLearnEntryFromXML(ByVal filepath As String)
                Dim xmlDoc As New Xml.XmlDocument
                Dim xmlNodeList As Xml.XmlNodeList
                xmlDoc.Load(Globals.getServerpath & "Training\VisendoMCSTraining.xml")
                xmlNodeList = xmlDoc.GetElementsByTagName("Message")
                For Each xmlNode As Xml.XmlNode In xmlNodeList
                    If xmlNode.Attributes.Count > 0 AndAlso xmlNode.Attributes(0).Value = filepath Then
                        xmlNode.RemoveAll()
                    End If
                Next
                xmlDoc.Save(Globals.getServerpath & "Training\VisendoMCSTraining.xml")
                xmlDoc = Nothing
            End Sub

            ''' <summary>
            ''' Builds a fresh cWhitelist on each call and adds the item's sender name and address.
            ''' Whether the entry persists depends on cWhitelist.Add.
            ''' </summary>
            Public Sub InsertWhitelist(ByVal item As TrainingItem)
                Dim whitelist As New cWhitelist
                Dim whiteitem As New WhitelistEntry(item.sender, item.Mail)
                whitelist.Add(whiteitem)
            End Sub
            ''' <summary>
            ''' Same as InsertWhitelist, with a new cBlacklist and BlacklistEntry.
            ''' </summary>
            Public Sub InsertBlacklist(ByVal item As TrainingItem)
                Dim blacklist As New cBlacklist
                Dim blackitem As New BlacklistEntry(item.sender, item.Mail)
                blacklist.Add(blackitem)
            End Sub
        End Class

        Public Class TrainingItem
            Private _filename As String
            Private _sender As String
            Private _mail As String
            Private _subject As String
            Private _date As Date
            Private _time As Date
            Private _size As Integer

            Public Property Size() As Integer
                Get
                    Return _size
                End Get
                Set(ByVal value As Integer)
                    _size = value
                End Set
            End Property
            Public Property Time() As Date
                Get
                    Return _time
                End Get
                Set(ByVal value As Date)
                    _time = value
                End Set
            End Property
            Public Property Datum() As Date
                Get
                    Return _date
                End Get
                Set(ByVal value As Date)
                    _date = value
                End Set
            End Property
            Public Property Subject() As String
                Get
                    Return _subject
                End Get
                Set(ByVal value As String)
                    _subject = value
                End Set
            End Property
            Public Property Mail() As String
                Get
                    Return _mail
                End Get
                Set(ByVal value As String)
                    _mail = value
                End Set
            End Property
            Public Property sender() As String
                Get
                    Return _sender
                End Get
                Set(ByVal value As String)
                    _sender = value
                End Set
            End Property
            Public Property filename() As String
                Get
                    Return _filename
                End Get
                Set(ByVal value As String)
                    _filename = value
                End Set
            End Property

            Public Sub New()

            End Sub

            ''' <summary>
            ''' Unlike the parameterless constructor, this one writes the item to the training file
            ''' at once, so constructing it already records the message. Calling save again adds a
            ''' second identical element.
            ''' </summary>
            Public Sub New(ByVal filename As String, ByVal sender As String, ByVal mail As String, ByVal subject As String, ByVal datum As Date, ByVal time As Date, ByVal size As Integer)
                _filename = filename
                _sender = sender
                _mail = mail
                _date = datum
                _time = time
                _size = size
                _subject = subject
                Me.save()
            End Sub

            ''' <summary>
            ''' Loads the whole file, appends one Message element after the root element's last
            ''' child, and saves the file back. The file must already exist and have a root element,
            ''' or Load or DocumentElement fails.
            ''' </summary>
            Public Sub save()
                Dim xmlDoc As New XmlDocument
                xmlDoc.Load(Globals.getServerpath & "Training\VisendoMCSTraining.xml")
                ' The writer returned by AppendChild inserts everything it writes as new children
                ' of the root node.
                Dim xmlWriter As XmlWriter = xmlDoc.DocumentElement.CreateNavigator().AppendChild()
                With xmlWriter
                    .WriteStartElement("Message")
                    .WriteStartAttribute("filename")
                    .WriteValue(_filename)
                    .WriteEndAttribute()
                    .WriteStartAttribute("sender")
                    .WriteValue(_sender)
                    .WriteEndAttribute()
                    .WriteStartAttribute("mail")
                    .WriteValue(_mail)
                    .WriteEndAttribute()
                    .WriteStartAttribute("subject")
                    .WriteValue(_subject)
                    .WriteEndAttribute()
                    .WriteStartAttribute("date")
                    .WriteValue(_date)
                    .WriteEndAttribute()
                    .WriteStartAttribute("time")
                    .WriteValue(_time)
                    .WriteEndAttribute()
                    .WriteStartAttribute("size")
                    .WriteValue(_size)
                    .WriteEndAttribute()
                    .WriteEndElement()
                    ' Close completes the element and commits it into the document. Saving before
                    ' this would write the file without the new element.
                    .Close()
                End With
                xmlDoc.Save(Globals.getServerpath & "Training\VisendoMCSTraining.xml")
            End Sub

        End Class

    End Class

    Public Class Learning
        Public Class Learninglists
            Inherits List(Of LearnItem)

            Public Function LoadGoodList()
                ' Returns the shared manager's current GOOD list as an Object array. It holds data
                ' only once GetLearningList has loaded the lists.
                Dim data() As Object = learn.GetLearningList("GOOD")
                Return data

            End Function
            Public Function LoadBadList()
                Dim data() As Object = learn.GetLearningList("BAD")
                Return data


            End Function


            ''' <summary>
            ''' Loads into the shared manager only when both keyword list files and the training XML
            ''' exist in the Training folder. Otherwise it returns silently and the manager keeps
            ''' what it had. The server path itself is passed, not the Training subfolder.
            ''' </summary>
            Public Sub GetLearningList()
                If System.IO.File.Exists(Globals.getServerpath & "Training\bad.keywordlist") AndAlso _
                    System.IO.File.Exists(Globals.getServerpath & "Training\good.keywordlist") AndAlso _
                    System.IO.File.Exists(Globals.getServerpath & "Training\VisendoMCSTraining.xml") Then
                    learn.LoadLearningLists((Globals.getServerpath))
                End If
            End Sub

            ''' <summary>
            ''' Writes out the lists held by the shared manager; the destination is decided by
            ''' CLearningFilterMgr.
            ''' </summary>
            Public Sub save()
                learn.SaveLearningLists()
            End Sub

        End Class

        Public Class LearnItem

            Private _path As String
            Private _type As String
            Private _loaded As Boolean

            Public Property Loaded() As Boolean
                Get
                    Return _loaded
                End Get
                Set(ByVal value As Boolean)
                    _loaded = value
                End Set
            End Property

            Public Property path() As String
                Get
                    Return _path
                End Get
                Set(ByVal value As String)
                    _path = value
                End Set
            End Property


            Public Sub New()

            End Sub

            Public Sub New(ByVal path As String)
                _path = path
            End Sub

            ''' <summary>
            ''' Passes the full text of the given file, not the item's path property, to the shared
            ''' manager under the BAD label. A missing file throws from ReadAllText.
            ''' </summary>
            Public Sub LearnAsBad(ByVal filepath As String)
                learn.LearnAdd(System.IO.File.ReadAllText(filepath), "BAD")
            End Sub

            ''' <summary>
            ''' Same as LearnAsBad but under the GOOD label.
            ''' </summary>
            Public Sub LearnAsGood(ByVal filepath As String)
                learn.LearnAdd(System.IO.File.ReadAllText(filepath), "GOOD")
            End Sub
        End Class

    End Class

End Class
