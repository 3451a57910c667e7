Imports System.Web
Imports System
Imports System.Xml

Public Class cGlobalFilterSettings

    ''' <summary>
    ''' Global filter options, loaded with getGlobalConfiguration and written back to the
    ''' configuration file with save.
    ''' </summary>
    Public Class GlobalFilterSettings
        ''' <summary>
        ''' Read from the key Aggressivity and written back by save as the text of child 0 of the
        ''' first Filter element.
        ''' </summary>
        Private _Aggressivity As Integer

        Public Property Aggressivity() As Integer
            Get
                Aggressivity = _Aggressivity
            End Get
            Set(ByVal Value As Integer)
                _Aggressivity = Value
            End Set
        End Property

        ''' <summary>
        ''' Read from the key WhiteAction and written as the text of child 1, as is, with no check
        ''' on its value.
        ''' </summary>
        Private _WhiteAction As String

        Public Property WhiteAction() As String
            Get
                WhiteAction = _WhiteAction
            End Get
            Set(ByVal Value As String)
                _WhiteAction = Value
            End Set
        End Property

        Private _LearningMethod As String

        Public Property LearningMethod() As String
            Get
                LearningMethod = _LearningMethod
            End Get
            Set(ByVal Value As String)
                _LearningMethod = Value
            End Set
        End Property

        ''' <summary>
        ''' Read from the lower-case key strongrule, so a search for the property name will not find
        ''' the key that feeds it. Written as the text of child 3.
        ''' </summary>
        Private _strongRule As Boolean

        Public Property strongRule() As Boolean
            Get
                strongRule = _strongRule
            End Get
            Set(ByVal Value As Boolean)
                _strongRule = Value
            End Set
        End Property

        Private _useAdvanced As Boolean

        Public Property useAdvanced() As Boolean
            Get
                useAdvanced = _useAdvanced
            End Get
            Set(ByVal Value As Boolean)
                _useAdvanced = Value
            End Set
        End Property

        Private _sendspam As Boolean

        Public Property sendspam() As Boolean
            Get
                sendspam = _sendspam
            End Get
            Set(ByVal Value As Boolean)
                _sendspam = Value
            End Set
        End Property

        Private _attachmentextract As Boolean

        Public Property attachmentextract() As Boolean
            Get
                attachmentextract = _attachmentextract
            End Get
            Set(ByVal Value As Boolean)
                _attachmentextract = Value
            End Set
        End Property

        Private _maxSpamSize As Integer

        Public Property maxSpamSize() As Integer
            Get
                maxSpamSize = _maxSpamSize
            End Get
            Set(ByVal Value As Integer)
                _maxSpamSize = Value
            End Set
        End Property

        ''' <summary>
        ''' Read from the key Word_Filter, which has an underscore that the property name lacks.
        ''' Written as attribute 0 of child 8.
        ''' </summary>
        Private _WordFilter As Boolean

        Public Property WordFilter() As Boolean
            Get
                WordFilter = _WordFilter
            End Get
            Set(ByVal Value As Boolean)
                _WordFilter = Value
            End Set
        End Property

        Private _IgnoreHTMLTags As Boolean

        Public Property IgnoreHTMLTags() As Boolean
            Get
                IgnoreHTMLTags = _IgnoreHTMLTags
            End Get
            Set(ByVal Value As Boolean)
                _IgnoreHTMLTags = Value
            End Set
        End Property

        ''' <summary>
        ''' Read before WordFilter and IgnoreHTMLTags, from Plugin_Filter, yet written after them as
        ''' attribute 2 of child 8, so the read order is no guide to the file layout.
        ''' </summary>
        Private _PluginFilter As Boolean

        Public Property PluginFilter() As Boolean
            Get
                PluginFilter = _PluginFilter
            End Get
            Set(ByVal Value As Boolean)
                _PluginFilter = Value
            End Set
        End Property

        Private _LearnFilter As Boolean

        Public Property LearnFilter() As Boolean
            Get
                LearnFilter = _LearnFilter
            End Get
            Set(ByVal Value As Boolean)
                _LearnFilter = Value
            End Set
        End Property

        Private _LearnFriends As Boolean

        Public Property LearnFriends() As Boolean
            Get
                LearnFriends = _LearnFriends
            End Get
            Set(ByVal Value As Boolean)
                _LearnFriends = Value
            End Set
        End Property

        Private _LearnBlocked As Boolean

        Public Property LearnBlocked() As Boolean
            Get
                LearnBlocked = _LearnBlocked
            End Get
            Set(ByVal Value As Boolean)
                _LearnBlocked = Value
            End Set
        End Property

        Private _LearnDeleted As Boolean

        Public Property LearnDeleted() As Boolean
            Get
                LearnDeleted = _LearnDeleted
            End Get
            Set(ByVal Value As Boolean)
                _LearnDeleted = Value
            End Set
        End Property

        Private _ReCheckFriends As Boolean

        Public Property ReCheckFriends() As Boolean
            Get
                ReCheckFriends = _ReCheckFriends
            End Get
            Set(ByVal Value As Boolean)
                _ReCheckFriends = Value
            End Set
        End Property

        Private _Blacklist As Boolean

        Public Property Blacklist() As Boolean
            Get
                Blacklist = _Blacklist
            End Get
            Set(ByVal Value As Boolean)
                _Blacklist = Value
            End Set
        End Property

        Private _Whitelist As Boolean

        Public Property Whitelist() As Boolean
            Get
                Whitelist = _Whitelist
            End Get
            Set(ByVal Value As Boolean)
                _Whitelist = Value
            End Set
        End Property

        ''' <summary>
        ''' Read from the key Days and written as attribute 0 of child 9.
        ''' </summary>
        Private _Days As Integer

        Public Property Days() As Integer
            Get
                Days = _Days
            End Get
            Set(ByVal Value As Integer)
                _Days = Value
            End Set
        End Property

        ''' <summary>
        ''' Read from the key KB rather than Size, and written as attribute 1 of child 9, next to
        ''' Days.
        ''' </summary>
        Private _Size As Integer

        Public Property Size() As Integer
            Get
                Size = _Size
            End Get
            Set(ByVal Value As Integer)
                _Size = Value
            End Set
        End Property

        ''' <summary>
        ''' Read from the key "on" while Command holds the filter command. GetWarningMail reads the
        ''' same key name for its master switch after it sets a different Command.
        ''' </summary>
        Private _AutoUpdate As Boolean

        Public Property AutoUpdate() As Boolean
            Get
                AutoUpdate = _AutoUpdate
            End Get
            Set(ByVal Value As Boolean)
                _AutoUpdate = Value
            End Set
        End Property

        ''' <summary>
        ''' The only text child after the attribute-bearing children 8 to 10, so it sits at position
        ''' 11.
        ''' </summary>
        Private _GlobalWarning As Boolean

        Public Property GlobalWarning() As Boolean
            Get
                GlobalWarning = _GlobalWarning
            End Get
            Set(ByVal Value As Boolean)
                _GlobalWarning = Value
            End Set
        End Property

        ''' <summary>
        ''' Method and Command are set before any field is read. Returns this same instance.
        ''' </summary>
        Public Function getGlobalConfiguration() As GlobalFilterSettings
            Method = "get"
            ' Command is also assigned by GetWarningMail, so every read below must come after this
            ' line, not rely on what an earlier call left behind.
            Command = "LanmetorAntispam.Filter"
            ' Each result is converted implicitly to the field's declared type. A value that does
            ' not convert raises an exception, and this field and every later one keep their
            ' previous values.
            _Aggressivity = getConfigField("Aggressivity")
            _WhiteAction = getConfigField("WhiteAction")
            _LearningMethod = getConfigField("LearningMethod")
            _strongRule = getConfigField("strongrule")
            _sendspam = getConfigField("sendspam")
            ' useAdvanced is read after sendspam here, but save puts it in child 4, before
            ' sendspam in child 5.
            _useAdvanced = getConfigField("useAdvanced")
            _attachmentextract = getConfigField("attachmentextract")
            _maxSpamSize = getConfigField("maxSpamSize")
            _PluginFilter = getConfigField("Plugin_Filter")
            _WordFilter = getConfigField("Word_Filter")
            _IgnoreHTMLTags = getConfigField("Ignore_HTMLtags")
            _LearnFilter = getConfigField("Learn_Filter")
            _LearnFriends = getConfigField("LearnFriends")
            _LearnBlocked = getConfigField("LearnBlocked")
            _LearnDeleted = getConfigField("LearnDeleted")
            _ReCheckFriends = getConfigField("ReCheckFriends")
            _Blacklist = getConfigField("Blacklist")
            _Whitelist = getConfigField("Whitelist")
            _Days = getConfigField("Days")
            ' The file calls this value KB, and the class calls it Size.
            _Size = getConfigField("KB")
            _AutoUpdate = getConfigField("on")
            _GlobalWarning = getConfigField("GlobalWarning")
            ' Returns the same object, not a copy, so changes made through the result change this
            ' instance and are what save later writes.
            Return Me
        End Function

        ''' <summary>
        ''' Writes the current field values whether or not getGlobalConfiguration ran. On a new
        ''' instance each Integer is 0 and each Boolean False, so every non-empty numeric or flag
        ''' field in the file becomes "0" or "False".
        ''' </summary>
        Public Sub save()
            ' PreserveWhitespace is False by default, so whitespace between elements creates no
            ' child nodes. A comment placed among the Filter children still counts and shifts
            ' every index below.
            Dim mydoc As XmlDocument = New XmlDocument()
            Dim myNodes As XmlNodeList

            ' The Filter element is written by position, not by name: children 0 to 7 hold text,
            ' child 8 carries ten attributes, child 9 two and child 10 one, and child 11 holds
            ' text. Reordering elements or attributes in the file makes each value land in the
            ' wrong place. Only the first Filter element is used, and if the file has none,
            ' myNodes(0) is Nothing and the writes below throw.
            mydoc.Load(getServerpath() + "LanmetorMCS.XML")
            ' GetElementsByTagName matches Filter elements at any depth in document order, so
            ' index 0 is the first one in the file wherever it is nested.
            myNodes = mydoc.GetElementsByTagName("Filter")

            ' In Visual Basic an empty string compares equal to Nothing, so each guard leaves
            ' empty fields unchanged. A field has to hold some text in the file before save will
            ' write it. Booleans are written as "True" or "False".
            If Not myNodes(0).ChildNodes(0).InnerText = Nothing Then myNodes(0).ChildNodes(0).InnerText = Aggressivity
            If Not myNodes(0).ChildNodes(1).InnerText = Nothing Then myNodes(0).ChildNodes(1).InnerText = WhiteAction

            ' LearningMethod is a string and is written exactly as held, with no check against any
            ' allowed set.
            If Not myNodes(0).ChildNodes(2).InnerText = Nothing Then myNodes(0).ChildNodes(2).InnerText = LearningMethod

            If Not myNodes(0).ChildNodes(3).InnerText = Nothing Then myNodes(0).ChildNodes(3).InnerText = strongRule
            If Not myNodes(0).ChildNodes(4).InnerText = Nothing Then myNodes(0).ChildNodes(4).InnerText = useAdvanced
            If Not myNodes(0).ChildNodes(5).InnerText = Nothing Then myNodes(0).ChildNodes(5).InnerText = sendspam
            If Not myNodes(0).ChildNodes(6).InnerText = Nothing Then myNodes(0).ChildNodes(6).InnerText = attachmentextract
            ' An Integer assigned to InnerText becomes its plain string form. For example, a
            ' maxSpamSize of 512 is stored as "512".
            If Not myNodes(0).ChildNodes(7).InnerText = Nothing Then myNodes(0).ChildNodes(7).InnerText = maxSpamSize

            ' The ten attributes of child 8 must keep this order: word filter, ignore HTML tags,
            ' plugin, learn filter, learn friends, learn blocked, learn deleted, recheck friends,
            ' blacklist, whitelist.
            If Not myNodes(0).ChildNodes(8).Attributes(0).Value = Nothing Then myNodes(0).ChildNodes(8).Attributes(0).Value = WordFilter
            ' Each Attributes(n) needs child 8 to have more than n attributes. With fewer, or if
            ' child 8 is not an element, the write throws and nothing is saved.
            If Not myNodes(0).ChildNodes(8).Attributes(1).Value = Nothing Then myNodes(0).ChildNodes(8).Attributes(1).Value = IgnoreHTMLTags
            If Not myNodes(0).ChildNodes(8).Attributes(2).Value = Nothing Then myNodes(0).ChildNodes(8).Attributes(2).Value = PluginFilter
            If Not myNodes(0).ChildNodes(8).Attributes(3).Value = Nothing Then myNodes(0).ChildNodes(8).Attributes(3).Value = LearnFilter
            If Not myNodes(0).ChildNodes(8).Attributes(4).Value = Nothing Then myNodes(0).ChildNodes(8).Attributes(4).Value = LearnFriends
            If Not myNodes(0).ChildNodes(8).Attributes(5).Value = Nothing Then myNodes(0).ChildNodes(8).Attributes(5).Value = LearnBlocked
            If Not myNodes(0).ChildNodes(8).Attributes(6).Value = Nothing Then myNodes(0).ChildNodes(8).Attributes(6).Value = LearnDeleted
            If Not myNodes(0).ChildNodes(8).Attributes(7).Value = Nothing Then myNodes(0).ChildNodes(8).Attributes(7).Value = ReCheckFriends
            If Not myNodes(0).ChildNodes(8).Attributes(8).Value = Nothing Then myNodes(0).ChildNodes(8).Attributes(8).Value = Blacklist
            If Not myNodes(0).ChildNodes(8).Attributes(9).Value = Nothing Then myNodes(0).ChildNodes(8).Attributes(9).Value = Whitelist

            ' Attribute 0 receives Days and attribute 1 receives Size. These are the values read
            ' as "Days" and "KB".
            If Not myNodes(0).ChildNodes(9).Attributes(0).Value = Nothing Then myNodes(0).ChildNodes(9).Attributes(0).Value = Days
            If Not myNodes(0).ChildNodes(9).Attributes(1).Value = Nothing Then myNodes(0).ChildNodes(9).Attributes(1).Value = Size

            ' Child 10 carries one attribute, the AutoUpdate flag read from the key "on".
            If Not myNodes(0).ChildNodes(10).Attributes(0).Value = Nothing Then myNodes(0).ChildNodes(10).Attributes(0).Value = AutoUpdate

            ' Setting InnerText replaces all content of child 11 with a single text node, so any
            ' markup nested inside it is lost.
            If Not myNodes(0).ChildNodes(11).InnerText = Nothing Then myNodes(0).ChildNodes(11).InnerText = GlobalWarning
            ' Nothing reaches disk before this line, so an exception in any write above leaves the
            ' file as it was. The whole document is written back over the file it was loaded from.
            mydoc.Save(getServerpath() + "LanmetorMCS.XML")
        End Sub

    End Class

    ''' <summary>
    ''' Warning-mail options: one master switch plus an on flag and an address for each of the
    ''' sections Black, Keyword, Plugin and Learn.
    ''' </summary>
    Public Class WarningEmail
        ''' <summary>
        ''' Master switch, read from the key "on" with no section and written as the text of child 0
        ''' of the first WarningEmail element.
        ''' </summary>
        Private _WarningMail As Boolean

        Public Property WarningMail() As Boolean
            Get
                WarningMail = _WarningMail
            End Get
            Set(ByVal Value As Boolean)
                _WarningMail = Value
            End Set
        End Property

        Private _Black As Boolean

        Public Property Black() As Boolean
            Get
                Black = _Black
            End Get
            Set(ByVal Value As Boolean)
                _Black = Value
            End Set
        End Property

        ''' <summary>
        ''' Written as attribute 1 of child 1 on every save, with no empty check, unlike the filter
        ''' fields.
        ''' </summary>
        Private _BlackEmail As String

        Public Property BlackEmail() As String
            Get
                BlackEmail = _BlackEmail
            End Get
            Set(ByVal Value As String)
                _BlackEmail = Value
            End Set
        End Property

        Private _keyword As Boolean

        Public Property keyword() As Boolean
            Get
                keyword = _keyword
            End Get
            Set(ByVal Value As Boolean)
                _keyword = Value
            End Set
        End Property

        Private _KeywordEmail As String

        Public Property KeywordEmail() As String
            Get
                KeywordEmail = _KeywordEmail
            End Get
            Set(ByVal Value As String)
                _KeywordEmail = Value
            End Set
        End Property

        Private _Plugin As Boolean

        Public Property Plugin() As Boolean
            Get
                Plugin = _Plugin
            End Get
            Set(ByVal Value As Boolean)
                _Plugin = Value
            End Set
        End Property

        Private _PluginEmail As String

        Public Property PluginEmail() As String
            Get
                PluginEmail = _PluginEmail
            End Get
            Set(ByVal Value As String)
                _PluginEmail = Value
            End Set
        End Property

        Private _Learn As Boolean

        Public Property Learn() As Boolean
            Get
                Learn = _Learn
            End Get
            Set(ByVal Value As Boolean)
                _Learn = Value
            End Set
        End Property

        Private _LearnEmail As String

        Public Property LearnEmail() As String
            Get
                LearnEmail = _LearnEmail
            End Get
            Set(ByVal Value As String)
                _LearnEmail = Value
            End Set
        End Property

        ''' <summary>
        ''' Follows the same order as getGlobalConfiguration: set Method and Command, read every
        ''' field, then return this same instance.
        ''' </summary>
        Public Function GetWarningMail() As WarningEmail
            Method = "get"
            ' This moves the shared Command off the filter command, so a later filter read has to
            ' set it again, as getGlobalConfiguration does.
            Command = "LanmetorAntispam.WarningMail"
            ' Without a section argument this reads the top-level flag. The calls below pass the
            ' same key with a section name.
            _WarningMail = getConfigField("on")

            ' Each section supplies an "on" flag and an "email" address, which save writes back as
            ' attributes 0 and 1 of that section's element.
            _Black = getConfigField("on", , , "Black")
            _BlackEmail = getConfigField("email", , , "Black")
            _keyword = getConfigField("on", , , "Keyword")
            _KeywordEmail = getConfigField("email", , , "Keyword")
            _Plugin = getConfigField("on", , , "Plugin")
            _PluginEmail = getConfigField("email", , , "Plugin")
            _Learn = getConfigField("on", , , "Learn")
            _LearnEmail = getConfigField("email", , , "Learn")
            Return Me
        End Function

        ''' <summary>
        ''' Unlike the filter save, every field here is written with no guard, so empty strings
        ''' replace addresses already in the file. Only the first WarningEmail element is used.
        ''' Children 1 to 4 must stay in the order Black, Keyword, Plugin, Learn.
        ''' </summary>
        Public Sub save()
            ' The file is loaded fresh on each call, so changes that the filter save wrote just
            ' before are kept when this one saves.
            Dim mydoc As XmlDocument = New XmlDocument()
            Dim myNodes As XmlNodeList

            mydoc.Load(getServerpath() + "LanmetorMCS.XML")
            ' Only the first WarningEmail element in document order is changed, whatever its
            ' depth.
            myNodes = mydoc.GetElementsByTagName("WarningEmail")

            ' The Boolean becomes "True" or "False", and the new text replaces whatever child 0
            ' held.
            myNodes(0).ChildNodes(0).InnerText = _WarningMail

            ' In each section element, attribute 0 is the on flag and attribute 1 the address. If
            ' the two are swapped in the file, the flag is stored where the address belongs.
            myNodes(0).ChildNodes(1).Attributes(0).Value = _Black
            myNodes(0).ChildNodes(1).Attributes(1).Value = _BlackEmail

            myNodes(0).ChildNodes(2).Attributes(0).Value = _keyword
            myNodes(0).ChildNodes(2).Attributes(1).Value = _KeywordEmail

            myNodes(0).ChildNodes(3).Attributes(0).Value = _Plugin
            myNodes(0).ChildNodes(3).Attributes(1).Value = _PluginEmail

            myNodes(0).ChildNodes(4).Attributes(0).Value = _Learn
            myNodes(0).ChildNodes(4).Attributes(1).Value = _LearnEmail

            ' Written back to the same path it was loaded from. An exception in any assignment
            ' above leaves the file unchanged.
            mydoc.Save(getServerpath() + "LanmetorMCS.XML")
        End Sub
    End Class

End Class
