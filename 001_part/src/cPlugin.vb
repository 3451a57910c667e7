' Loads anti-spam filter and plugin settings, mostly from XML files under the folder returned by
' Globals.getServerpath, and one section through Globals.getConfigField. Pluginlist fills itself
' with one PluginItem per Filters element of an account, inbound or outbound Filterconfig.xml and
' returns itself; it also lists version info for the files in the Plugins folder. Each class
' nested in PluginConfiguration loads one plugin file into its own fields and returns Me, so a
' caller creates an instance, calls its get method and then reads the properties. Values are read
' by tag name and by attribute position, then converted by Visual Basic's implicit conversions. A
' missing element or malformed text therefore raises an exception, and no method here catches it.
Imports System.IO
Imports System.Xml

''' <summary>
''' Serves only as a container for the nested types and has no members of its own.
''' </summary>
Public Class cPlugin

    ''' <summary>
    ''' One row of a Filterconfig.xml file: whether a filter is on, its name, its priority, two
    ''' action codes and a type code, all stored as given with no validation or range checks.
    ''' </summary>
    Public Class PluginItem

        Private _FilterActive As Boolean
        Private _FilterName As String
        Private _Priority As Integer
        Private _NoSpamAction As Integer
        Private _SpamAction As Integer
        Private _Filtertype As Integer

        Public Property Filteractive() As Boolean
            Get
                Return _FilterActive
            End Get
            Set(ByVal value As Boolean)
                _FilterActive = value
            End Set
        End Property

        Public Property Filtername() As String
            Get
                Return _FilterName
            End Get
            Set(ByVal value As String)
                _FilterName = value
            End Set
        End Property

        Public Property Priority() As Integer
            Get
                Return _Priority
            End Get
            Set(ByVal value As Integer)
                _Priority = value
            End Set
        End Property

        Public Property NoSpamAction() As Integer
            Get
                Return _NoSpamAction
            End Get
            Set(ByVal value As Integer)
                _NoSpamAction = value
            End Set
        End Property

        Public Property SpamAction() As Integer
            Get
                Return _SpamAction
            End Get
            Set(ByVal value As Integer)
                _SpamAction = value
            End Set
        End Property

        Public Property Filtertype() As Integer
            Get
                Return _Filtertype
            End Get
            Set(ByVal value As Integer)
                _Filtertype = value
            End Set
        End Property

        ''' <summary>
        ''' Takes values in the attribute order the Pluginlist readers pass them. Those readers pass
        ''' attribute strings, which Visual Basic converts implicitly to Boolean and Integer. Text
        ''' such as "True" or "5" works, while non-numeric text for an Integer throws
        ''' InvalidCastException before the item exists.
        ''' </summary>
        Public Sub New(ByVal newFilterActive As Boolean, ByVal newFiltername As String, ByVal newPriority As Integer, ByVal newNoSpamAction As Integer, _
                       ByVal newSpamAction As Integer, ByVal newFilterType As Integer)
            _FilterActive = newFilterActive
            _FilterName = newFiltername
            _Priority = newPriority
            _NoSpamAction = newNoSpamAction
            _SpamAction = newSpamAction
            _Filtertype = newFilterType
        End Sub

    End Class

    ''' <summary>
    ''' Filled by the three get...Configuration methods, each of which appends to this same list and
    ''' returns it. Calling two of them on one instance, or one of them twice, gives a combined list
    ''' with repeated items rather than a fresh one.
    ''' </summary>
    Public Class Pluginlist
        Inherits List(Of PluginItem)

        ''' <summary>
        ''' accountname becomes a folder name under the server path, so it selects which account's
        ''' filter settings are read.
        ''' </summary>
        Public Function getGlobalPluginConfiguration(ByVal accountname As String) As PluginList

            Dim xdoc As XmlDocument = New XmlDocument
            Dim xmlNodelist As XmlNodeList
            ' No separator is added after the server path, so that path must already end in one.
            ' With a server path of C:\Srv\ and account name info, the file read is
            ' C:\Srv\info\Filterconfig.xml. Load throws if the file is missing or is not
            ' well-formed XML, and nothing is added in that case.
            xdoc.Load(Globals.getServerpath() & accountname & "\Filterconfig.xml")
            ' GetElementsByTagName searches the whole document at any depth, so Filters elements
            ' nested anywhere are included, in document order.
            xmlNodelist = xdoc.GetElementsByTagName("Filters")

            For Each Node As XmlNode In xmlNodelist

                If Node.Name = "Filters" Then

                    ' Attributes are taken by position, not by name, so their order in the XML
                    ' decides the field each value goes to: active, name, priority, no-spam
                    ' action, spam action, type. An element with fewer than six attributes throws,
                    ' and items this call already added stay in the list.
                    Dim item As PluginItem = New PluginItem(Node.Attributes(0).Value, Node.Attributes(1).Value, Node.Attributes(2).Value, Node.Attributes(3).Value, Node.Attributes(4).Value, Node.Attributes(5).Value)
                    Add(item)
                End If
            Next
            Return Me
        End Function

        Public Function getInboundPluginConfiguration() As PluginList

            Dim xdoc As XmlDocument = New XmlDocument
            Dim xmlNodelist As XmlNodeList
            ' Parses the same way as the per-account reader, but from the fixed Inbound folder
            ' under the server path; the notes there on attribute order and appending apply here
            ' too.
            xdoc.Load(Globals.getServerpath() & "Inbound\Filterconfig.xml")
            xmlNodelist = xdoc.GetElementsByTagName("Filters")

            For Each Node As XmlNode In xmlNodelist

                If Node.Name = "Filters" Then

                    Dim item As PluginItem = New PluginItem(Node.Attributes(0).Value, Node.Attributes(1).Value, Node.Attributes(2).Value, Node.Attributes(3).Value, Node.Attributes(4).Value, Node.Attributes(5).Value)
                    Add(item)
                End If
            Next
            Return Me
        End Function

        Public Function getOutboundPluginConfiguration() As PluginList

            Dim xdoc As XmlDocument = New XmlDocument
            Dim xmlNodelist As XmlNodeList
            ' Outbound counterpart of the inbound reader; it differs only in the folder it loads
            ' from.
            xdoc.Load(Globals.getServerpath() & "Outbound\Filterconfig.xml")
            xmlNodelist = xdoc.GetElementsByTagName("Filters")

            For Each Node As XmlNode In xmlNodelist

                If Node.Name = "Filters" Then

                    Dim item As PluginItem = New PluginItem(Node.Attributes(0).Value, Node.Attributes(1).Value, Node.Attributes(2).Value, Node.Attributes(3).Value, Node.Attributes(4).Value, Node.Attributes(5).Value)
                    Add(item)
                End If
            Next
            Return Me
        End Function


        ''' <summary>
        ''' Returns one FileVersionInfo per .xml file in the Plugins folder, in the order GetFiles
        ''' yields them, which is not guaranteed to be sorted. For files without a version resource,
        ''' such as plain XML, the version fields are empty and mainly FileName carries information.
        ''' </summary>
        Public Function getPluginXML() As List(Of FileVersionInfo)
            Dim di As New IO.DirectoryInfo(Globals.getServerpath() & "Plugins")
            ' Because the extension has three letters, the *.xml pattern also matches longer
            ' extensions that begin with xml. GetFiles throws DirectoryNotFoundException if the
            ' Plugins folder does not exist.
            Dim diar1 As IO.FileInfo() = di.GetFiles("*.xml")

            Dim temp As List(Of FileVersionInfo) = New List(Of FileVersionInfo)

            Dim dra As IO.FileInfo

            For Each dra In diar1

                ' The full path is rebuilt from the server path and the file name, which names the
                ' same file the enumeration found.
                temp.Add(FileVersionInfo.GetVersionInfo(Globals.getServerpath() & "Plugins\" & dra.Name))
            Next

            Return temp
        End Function

        ''' <summary>
        ''' Same listing as getPluginXML but for *.dll files, where the version fields come from
        ''' each file's version resource.
        ''' </summary>
        Public Function getPluginDll() As List(Of FileVersionInfo)
            Dim di As New IO.DirectoryInfo(Globals.getServerpath() & "Plugins")
            Dim diar1 As IO.FileInfo() = di.GetFiles("*.dll")

            Dim temp As List(Of FileVersionInfo) = New List(Of FileVersionInfo)

            Dim dra As IO.FileInfo

            For Each dra In diar1

                temp.Add(FileVersionInfo.GetVersionInfo(Globals.getServerpath() & "Plugins\" & dra.Name))
            Next

            Return temp
        End Function

    End Class

    ''' <summary>
    ''' Groups one class per plugin settings file. Each class reads its source with a get method
    ''' that fills its own fields and returns the same instance.
    ''' </summary>
    Public Class PluginConfiguration

        Public Function getAddedPluginConfiguartion()
            Dim di As New IO.DirectoryInfo(Globals.getServerpath() & "Plugins")
            Dim diar1 As IO.FileInfo() = di.GetFiles("*.xml")
            Dim dra As IO.FileInfo

            For Each dra In diar1

                If dra.Name.ToLower <> "attachmentfilter.xml" AndAlso dra.Name.ToLower <> "charactersetfilter.xml" AndAlso dra.Name.ToLower <> "dnsblfilter.xml" AndAlso dra.Name.ToLower <> "dnsblfiltercache.xml" AndAlso dra.Name.ToLower <> "dnsblfilterstatistic.xml" AndAlso dra.Name.ToLower <> "linksfilter.xml" AndAlso dra.Name.ToLower <> "mxfilter.xml" AndAlso dra.Name.ToLower <> "regexpfilter.xml" Then

                End If

            Next

            Return Me
        End Function


        ''' <summary>
        ''' Settings of the attachment plugin, read through the settings channel; Attachment and
        ''' goodfiles list the spam and the allowed attachments.
        ''' </summary>
        Public Class Attachmentfilter

            Private _scanall As Boolean
            Public Property scanall() As Boolean
                Get
                    Return _scanall
                End Get
                Set(ByVal value As Boolean)
                    _scanall = value
                End Set
            End Property

            Private _Version As String
            Public Property Version() As String
                Get
                    Return _Version
                End Get
                Set(ByVal value As String)
                    _Version = value
                End Set
            End Property

            Private _aggressivity As Integer
            Public Property Aggressivity() As Integer
                Get
                    Return _aggressivity
                End Get
                Set(ByVal value As Integer)
                    _aggressivity = value
                End Set
            End Property

            Private _goodFiles As String()
            Public Property goodfiles() As String()
                Get
                    Return _goodFiles
                End Get
                Set(ByVal value As String())
                    _goodFiles = value
                End Set
            End Property

            Private _attachment As String()
            Public Property Attachment() As String()
                Get
                    Return _attachment
                End Get
                Set(ByVal value As String())
                    _attachment = value
                End Set
            End Property

            Public Function getPublicAttachmentConfiguration() As Attachmentfilter
                ' Reads the section through the settings channel and returns Me. Each entry of its
                ' list is an attachment name with "good" for the allowed ones; any other value
                ' marks a spam attachment.
                Globals.Method = "get"
                ' Set ahead of the getConfigField calls below; keep them first, because those
                ' reads follow from this method and command.
                Globals.Command = "LanmetorAntispam.PublicAttachments"
                _Version = Globals.getConfigField("XMLVersion")
                ' The key is spelled Agressivity while the property is Aggressivity. Whatever
                ' getConfigField returns is converted implicitly, so a value that cannot become an
                ' Integer throws InvalidCastException.
                _aggressivity = Globals.getConfigField("Agressivity")
                _scanall = Globals.getConfigField("ScanAll")
                Dim spam As New List(Of String)
                Dim good As New List(Of String)
                ' The result is cast to IEnumerable, and each item must be a DictionaryEntry,
                ' otherwise the loop throws InvalidCastException. The comparison with "good" is
                ' exact and case-sensitive, so "Good" counts as spam. For example, entries
                ' a.exe=spam and b.pdf=good leave Attachment as {a.exe} and goodfiles as {b.pdf},
                ' in enumeration order.
                For Each entry As DictionaryEntry In CType(Globals.getConfigField(""), IEnumerable)
                    If CStr(entry.Value) = "good" Then good.Add(CStr(entry.Key)) Else spam.Add(CStr(entry.Key))
                Next entry
                ' Both arrays are replaced, not merged, so a second call reflects only the latest
                ' read. With no entries they become empty arrays rather than Nothing.
                _attachment = spam.ToArray()
                _goodFiles = good.ToArray()
                Return Me
            End Function

        End Class

        ''' <summary>
        ''' Holds the character set settings: a version string, an aggressivity level and parallel
        ''' CSet and Description arrays, where index i of both belongs to the same
        ''' BlockedCharacterSet element.
        ''' </summary>
        Public Class Charactersetfilter

            Private _Version As String
            Private _aggressivity As Integer
            Private _Cset As String()
            Public Property CSet() As String()
                Get
                    Return _Cset
                End Get
                Set(ByVal value As String())
                    _Cset = value
                End Set
            End Property

            Private _description As String()
            Public Property Description() As String()
                Get
                    Return _description
                End Get
                Set(ByVal value As String())
                    _description = value
                End Set
            End Property

            Public Property Version() As String
                Get
                    Return _Version
                End Get
                Set(ByVal value As String)
                    _Version = value
                End Set
            End Property

            Public Property Aggressivity() As Integer
                Get
                    Return _aggressivity
                End Get
                Set(ByVal value As Integer)
                    _aggressivity = value
                End Set
            End Property

            ''' <summary>
            ''' Loads Plugins\Charactersetfilter.xml and takes version and aggressivity from the
            ''' first XMLVersion and Agressivity elements. If either element is missing, indexing
            ''' the empty list yields Nothing and reading InnerText throws.
            ''' </summary>
            Public Function getCharactersetConfiguration() As Charactersetfilter

                Dim xdoc As XmlDocument = New XmlDocument
                Dim xmlNodelist As XmlNodeList
                xdoc.Load(Globals.getServerpath() & "Plugins\Charactersetfilter.xml")
                xmlNodelist = xdoc.GetElementsByTagName("XMLVersion")
                _Version = xmlNodelist(0).InnerText

                xmlNodelist = xdoc.GetElementsByTagName("Agressivity")
                ' InnerText is converted implicitly to Integer, so text such as 3 becomes 3, while
                ' non-numeric text throws InvalidCastException.
                _aggressivity = xmlNodelist(0).InnerText
                xmlNodelist = xdoc.GetElementsByTagName("BlockedCharacterSet")
                ' ReDim takes an upper bound, not a length, so Count - 1 gives both arrays exactly
                ' Count slots. With three BlockedCharacterSet elements, indexes 0 to 2 are
                ' filled.
                ReDim _Cset(xmlNodelist.Count - 1)
                ReDim _description(xmlNodelist.Count - 1)
                For i = 0 To xmlNodelist.Count - 1
                    ' Attribute 0 is the character set and attribute 1 its description, both taken
                    ' by position. With zero elements the arrays are empty and the loop does not
                    ' run.
                    _Cset(i) = xmlNodelist(i).Attributes(0).Value
                    _description(i) = xmlNodelist(i).Attributes(1).Value

                Next
                ' Returning the same instance lets callers write New
                ' Charactersetfilter().getCharactersetConfiguration() and read the properties from
                ' the result.
                Return Me

            End Function

        End Class

        ''' <summary>
        ''' DNSBL server list held as five parallel arrays, one index per DNSBLENTRY element, plus
        ''' version and aggressivity.
        ''' </summary>
        Public Class DNSBLFilter

            Private _version As String
            Private _aggressivity As Integer
            Private _active As Boolean()
            Private _name As String()
            Private _domain As String()
            Private _url As String()
            Private _comment As String()
            Public Property Version() As String
                Get
                    Return _version
                End Get
                Set(ByVal value As String)
                    _version = value
                End Set
            End Property

            Public Property Aggressivity() As Integer
                Get
                    Return _aggressivity
                End Get
                Set(ByVal value As Integer)
                    _aggressivity = value
                End Set
            End Property

            Public Property Active() As Boolean()
                Get
                    Return _active
                End Get
                Set(ByVal value As Boolean())
                    _active = value
                End Set
            End Property

            Public Property Name() As String()
                Get
                    Return _name
                End Get
                Set(ByVal value As String())
                    _name = value
                End Set
            End Property

            Public Property Domain() As String()
                Get
                    Return _domain
                End Get
                Set(ByVal value As String())
                    _domain = value
                End Set
            End Property

            Public Property URL() As String()
                Get
                    Return _url
                End Get
                Set(ByVal value As String())
                    _url = value
                End Set
            End Property

            Public Property Comment() As String()
                Get
                    Return _comment
                End Get
                Set(ByVal value As String())
                    _comment = value
                End Set
            End Property


            Public Function getDNSBLFilterConfiguration() As DNSBLFilter

                Dim xdoc As XmlDocument = New XmlDocument
                Dim xmlNodelist As XmlNodeList
                xdoc.Load(Globals.getServerpath() & "Plugins\dnsblfilter.xml")
                xmlNodelist = xdoc.GetElementsByTagName("XMLVersion")
                ' version and aggressivity here resolve to the Version and Aggressivity
                ' properties, because Visual Basic names are case-insensitive, so the setters run
                ' rather than a direct field write.
                version = xmlNodelist(0).InnerText

                ' The tag searched here is spelled Aggressivity with two g's, while the character
                ' set, links, MX and regexp readers search for Agressivity. Tag matching is exact
                ' in spelling and case.
                xmlNodelist = xdoc.GetElementsByTagName("Aggressivity")
                aggressivity = xmlNodelist(0).InnerText
                xmlNodelist = xdoc.GetElementsByTagName("DNSBLENTRY")
                ' As in the other readers, ReDim gives Count slots, one per entry. All five
                ' arrays share one index per DNSBLENTRY element.
                ReDim _active(xmlNodelist.Count - 1)
                ReDim _name(xmlNodelist.Count - 1)
                ReDim _domain(xmlNodelist.Count - 1)
                ReDim _url(xmlNodelist.Count - 1)
                ReDim _comment(xmlNodelist.Count - 1)
                For i = 0 To xmlNodelist.Count - 1
                    ' Attribute order is active, name, domain, URL, comment. The first is
                    ' converted implicitly to Boolean, so it must read as True or False, or as a
                    ' number, where zero means False.
                    _active(i) = xmlNodelist(i).Attributes(0).Value
                    _name(i) = xmlNodelist(i).Attributes(1).Value
                    _domain(i) = xmlNodelist(i).Attributes(2).Value
                    _url(i) = xmlNodelist(i).Attributes(3).Value
                    _comment(i) = xmlNodelist(i).Attributes(4).Value
                Next
                Return Me

            End Function

        End Class

        ''' <summary>
        ''' Cache file contents: a version, two update timestamps and parallel Ip and Datum arrays
        ''' filled from GOODDNSCACHE elements.
        ''' </summary>
        Public Class DNSBLFilterCache

            Private _version As String
            Public Property Version() As String
                Get
                    Return _version
                End Get
                Set(ByVal value As String)
                    _version = value
                End Set
            End Property

            Private _badupdate As Date
            Public Property Badupdate() As Date
                Get
                    Return _badupdate
                End Get
                Set(ByVal value As Date)
                    _badupdate = value
                End Set
            End Property

            Private _goodupdate As Date
            Public Property Goodupdate() As Date
                Get
                    Return _goodupdate
                End Get
                Set(ByVal value As Date)
                    _goodupdate = value
                End Set
            End Property


            Private _IP As String()
            Public Property Ip() As String()
                Get
                    Return _IP
                End Get
                Set(ByVal value As String())
                    _IP = value
                End Set
            End Property

            Private _Datum As Date()
            Public Property Datum() As Date()
                Get
                    Return _Datum
                End Get
                Set(ByVal value As Date())
                    _Datum = value
                End Set
            End Property


            ''' <summary>
            ''' Loads Plugins\dnsblfiltercache.xml. Each scalar comes from the first element with
            ''' its tag, and the method throws if any of the three tags is absent.
            ''' </summary>
            Public Function getDNSBLFilterCacheConfiguration() As DNSBLFilterCache

                Dim xdoc As XmlDocument = New XmlDocument
                Dim xmlNodelist As XmlNodeList
                xdoc.Load(Globals.getServerpath() & "Plugins\dnsblfiltercache.xml")
                xmlNodelist = xdoc.GetElementsByTagName("XMLVersion")
                version = xmlNodelist(0).InnerText

                xmlNodelist = xdoc.GetElementsByTagName("BADUPDATE")
                ' The text is converted to Date by Visual Basic's implicit rules, which follow the
                ' current culture. The same file can therefore parse differently, or fail, on
                ' machines with different date settings.
                badupdate = xmlNodelist(0).InnerText

                xmlNodelist = xdoc.GetElementsByTagName("GOODUPDATE")
                goodupdate = xmlNodelist(0).InnerText

                xmlNodelist = xdoc.GetElementsByTagName("GOODDNSCACHE")
                ' _IP and _Datum are parallel, one index per GOODDNSCACHE element, with Count
                ' slots each.
                ReDim _IP(xmlNodelist.Count - 1)
                ReDim _Datum(xmlNodelist.Count - 1)

                For i = 0 To xmlNodelist.Count - 1

                    _IP(i) = xmlNodelist(i).Attributes(0).Value
                    ' Attribute 0 is the address and attribute 1 its date, converted under the
                    ' same culture-dependent rule as the update dates.
                    _Datum(i) = xmlNodelist(i).Attributes(1).Value
                Next
                Return Me
            End Function


        End Class

        ''' <summary>
        ''' Per-DNSBL statistics held in scalar fields, so an instance carries the values of a
        ''' single statistics element.
        ''' </summary>
        Public Class DNSBLFilterStatistic

            Private _version As String
            Public Property Version() As String
                Get
                    Return _version
                End Get
                Set(ByVal value As String)
                    _version = value
                End Set
            End Property

            Private _DNSBL As String
            Public Property DNSBL() As String
                Get
                    Return _DNSBL
                End Get
                Set(ByVal value As String)
                    _DNSBL = value
                End Set
            End Property

            Private _requests As Integer
            Public Property Requests() As Integer
                Get
                    Return _requests
                End Get
                Set(ByVal value As Integer)
                    _requests = value
                End Set
            End Property

            Private _listed As Boolean
            Public Property Listed() As Boolean
                Get
                    Return _listed
                End Get
                Set(ByVal value As Boolean)
                    _listed = value
                End Set
            End Property

            Private _Totaltime As Double
            Public Property TotalTime() As Double
                Get
                    Return _Totaltime
                End Get
                Set(ByVal value As Double)
                    _Totaltime = value
                End Set
            End Property

            Private _mintime As Double
            Public Property MinTime() As Double
                Get
                    Return _mintime
                End Get
                Set(ByVal value As Double)
                    _mintime = value
                End Set
            End Property

            Private _maxtime As Double
            Public Property MaxTime() As Double
                Get
                    Return _maxtime
                End Get
                Set(ByVal value As Double)
                    _maxtime = value
                End Set
            End Property

            Public Function getDNSBLFilterStatisticConfiguration() As DNSBLFilterStatistic
                Dim xdoc As XmlDocument = New XmlDocument
                Dim xmlNodelist As XmlNodeList
                ' Loads Plugins\dnsblfilterstatistic.xml. Only XMLVersion is read as a scalar
                ' before the per-element loop.
                xdoc.Load(Globals.getServerpath() & "Plugins\dnsblfilterstatistic.xml")
                xmlNodelist = xdoc.GetElementsByTagName("XMLVersion")
                version = xmlNodelist(0).InnerText

                xmlNodelist = xdoc.GetElementsByTagName("DNSBLSTATISTIC")
                ' Each pass overwrites the same scalar fields, so after the loop they hold the
                ' attributes of the last DNSBLSTATISTIC element. With two elements, the first
                ' one's values are replaced by the second's; with none, the fields keep what they
                ' had.
                For i = 0 To xmlNodelist.Count - 1
                    _DNSBL = xmlNodelist(i).Attributes(0).Value
                    _requests = xmlNodelist(i).Attributes(1).Value
                    _listed = xmlNodelist(i).Attributes(2).Value
                    ' Times are converted implicitly to Double and requests to Integer, and listed
                    ' must read as a Boolean; text that fails its conversion throws midway,
                    ' leaving the earlier fields already set.
                    _Totaltime = xmlNodelist(i).Attributes(3).Value
                    _mintime = xmlNodelist(i).Attributes(4).Value
                    _maxtime = xmlNodelist(i).Attributes(5).Value
                Next
                Return Me
            End Function

        End Class

        ''' <summary>
        ''' Link-check settings: for web, email and image links, a check switch paired with an
        ''' Integer setting, plus a lone switch for object links.
        ''' </summary>
        Public Class Linksfilter

            Private _XMLVersion As String
            Private _Agressivity As Integer
            Private _CheckWebLinks As Boolean
            Private _WebLinks As Integer
            Private _CheckEmailLinks As Boolean
            Private _EmailLinks As Integer
            Private _CheckImageLinks As Boolean
            Private _ImageLinks As Integer
            Private _CheckObjectLinks As Boolean

            Public Property XMLVersion() As String
                Get
                    Return _XMLVersion
                End Get
                Set(ByVal value As String)
                    _XMLVersion = value
                End Set
            End Property

            Public Property Agressivity() As Integer
                Get
                    Return _Agressivity
                End Get
                Set(ByVal value As Integer)
                    _Agressivity = value
                End Set
            End Property

            Public Property CheckWebLinks() As Boolean
                Get
                    Return _CheckWebLinks
                End Get
                Set(ByVal value As Boolean)
                    _CheckWebLinks = value
                End Set
            End Property

            Public Property WebLinks() As Integer
                Get
                    Return _WebLinks
                End Get
                Set(ByVal value As Integer)
                    _WebLinks = value
                End Set
            End Property

            Public Property CheckEmailLinks() As Boolean
                Get
                    Return _CheckEmailLinks
                End Get
                Set(ByVal value As Boolean)
                    _CheckEmailLinks = value
                End Set
            End Property

            Public Property EmailLinks() As Integer
                Get
                    Return _EmailLinks
                End Get
                Set(ByVal value As Integer)
                    _EmailLinks = value
                End Set
            End Property

            Public Property CheckImageLinks() As Boolean
                Get
                    Return _CheckImageLinks
                End Get
                Set(ByVal value As Boolean)
                    _CheckImageLinks = value
                End Set
            End Property

            Public Property ImageLinks() As Integer
                Get
                    Return _ImageLinks
                End Get
                Set(ByVal value As Integer)
                    _ImageLinks = value
                End Set
            End Property

            Public Property CheckObjectLinks() As Boolean
                Get
                    Return _CheckObjectLinks
                End Get
                Set(ByVal value As Boolean)
                    _CheckObjectLinks = value
                End Set
            End Property


            ''' <summary>
            ''' Reads one element per setting from Plugins\Linksfilter.xml, always the first match
            ''' of each tag. Any later duplicates of a tag are ignored, and a missing tag throws on
            ''' InnerText.
            ''' </summary>
            Public Function getLinksfilterConfiguration() As Linksfilter
                Dim xdoc As XmlDocument = New XmlDocument
                Dim xmlNodelist As XmlNodeList
                xdoc.Load(Globals.getServerpath() & "Plugins\Linksfilter.xml")
                xmlNodelist = xdoc.GetElementsByTagName("XMLVersion")
                _XMLVersion = xmlNodelist(0).InnerText
                xmlNodelist = xdoc.GetElementsByTagName("Agressivity")
                _Agressivity = xmlNodelist(0).InnerText
                xmlNodelist = xdoc.GetElementsByTagName("CheckWebLinks")
                ' Boolean settings come from InnerText by implicit conversion. Text such as True
                ' or False works, and anything else that is not numeric throws
                ' InvalidCastException.
                _CheckWebLinks = xmlNodelist(0).InnerText
                xmlNodelist = xdoc.GetElementsByTagName("WebLinks")
                _WebLinks = xmlNodelist(0).InnerText
                xmlNodelist = xdoc.GetElementsByTagName("CheckEmailLinks")
                _CheckEmailLinks = xmlNodelist(0).InnerText
                xmlNodelist = xdoc.GetElementsByTagName("EmailLinks")
                _EmailLinks = xmlNodelist(0).InnerText
                xmlNodelist = xdoc.GetElementsByTagName("CheckImageLinks")
                _CheckImageLinks = xmlNodelist(0).InnerText
                xmlNodelist = xdoc.GetElementsByTagName("ImageLinks")
                _ImageLinks = xmlNodelist(0).InnerText
                xmlNodelist = xdoc.GetElementsByTagName("CheckObjectLinks")
                _CheckObjectLinks = xmlNodelist(0).InnerText
                Return Me
            End Function

        End Class

        ''' <summary>
        ''' MX check settings: version, aggressivity, a request timeout and a switch for checking
        ''' e-mail addresses.
        ''' </summary>
        Public Class MXFilter

            Private _version As String
            Public Property Version() As String
                Get
                    Return _version
                End Get
                Set(ByVal value As String)
                    _version = value
                End Set
            End Property

            Private _aggressivity As Integer
            Public Property Aggressivity() As Integer
                Get
                    Return _aggressivity
                End Get
                Set(ByVal value As Integer)
                    _aggressivity = value
                End Set
            End Property

            Private _requestTimeout As Integer
            Public Property RequestTimeout() As Integer
                Get
                    Return _requestTimeout
                End Get
                Set(ByVal value As Integer)
                    _requestTimeout = value
                End Set
            End Property

            Private _checkEmailAdress As Boolean
            Public Property CheckEmailAdress() As Boolean
                Get
                    Return _checkEmailAdress
                End Get
                Set(ByVal value As Boolean)
                    _checkEmailAdress = value
                End Set
            End Property

            Public Function getMxFilterConfiguration() As MXFilter
                Dim xdoc As XmlDocument = New XmlDocument
                Dim xmlNodelist As XmlNodeList
                xdoc.Load(Globals.getServerpath() & "Plugins\mxfilter.xml")
                xmlNodelist = xdoc.GetElementsByTagName("XMLVersion")
                ' Assignments in this method go through the properties, because Visual Basic
                ' resolves names case-insensitively.
                Version = xmlNodelist(0).InnerText

                xmlNodelist = xdoc.GetElementsByTagName("Agressivity")
                aggressivity = xmlNodelist(0).InnerText

                ' Tag names must match the file exactly, including case. RequestTimeOut and
                ' CheckEmailAddress here differ from the property names RequestTimeout and
                ' CheckEmailAdress.
                xmlNodelist = xdoc.GetElementsByTagName("RequestTimeOut")
                requestTimeout = xmlNodelist(0).InnerText
                xmlNodelist = xdoc.GetElementsByTagName("CheckEmailAddress")

                checkEmailAdress = xmlNodelist(0).InnerText

                Return Me

            End Function

        End Class

        ''' <summary>
        ''' Regular-expression rule set: version, aggressivity, a date from the PUBLIC element and
        ''' seven parallel arrays with one index per EXPRESSION element.
        ''' </summary>
        Public Class RegExpFilter

            Private _version As String
            Public Property version() As String
                Get
                    Return _version
                End Get
                Set(ByVal value As String)
                    _version = value
                End Set
            End Property

            Private _agressivity As Integer
            Public Property agressivity() As Integer
                Get
                    Return _agressivity
                End Get
                Set(ByVal value As Integer)
                    _agressivity = value
                End Set
            End Property

            Private _datum As Date
            Public Property datum() As Date
                Get
                    Return _datum
                End Get
                Set(ByVal value As Date)
                    _datum = value
                End Set
            End Property

            Private _name As String()
            Public Property name() As String()
                Get
                    Return _name
                End Get
                Set(ByVal value As String())
                    _name = value
                End Set
            End Property

            Private _description As String()
            Public Property description() As String()
                Get
                    Return _description
                End Get
                Set(ByVal value As String())
                    _description = value
                End Set
            End Property

            Private _regexp As String()
            Public Property regexp() As String()
                Get
                    Return _regexp
                End Get
                Set(ByVal value As String())
                    _regexp = value
                End Set
            End Property

            Private _propability As Integer()
            Public Property propability() As Integer()
                Get
                    Return _propability
                End Get
                Set(ByVal value As Integer())
                    _propability = value
                End Set
            End Property
            Private _active As Boolean()
            Public Property active() As Boolean()
                Get
                    Return _active
                End Get
                Set(ByVal value As Boolean())
                    _active = value
                End Set
            End Property

            Private _field As Integer()
            Public Property field() As Integer()
                Get
                    Return _field
                End Get
                Set(ByVal value As Integer())
                    _field = value
                End Set
            End Property

            Private _type As Integer()
            Public Property type() As Integer()
                Get
                    Return _type
                End Get
                Set(ByVal value As Integer())
                    _type = value
                End Set
            End Property

            Public Function getRegExpFilterConfiguration() As RegExpFilter
                Dim xdoc As XmlDocument = New XmlDocument
                Dim xmlNodelist As XmlNodeList
                xdoc.Load(Globals.getServerpath() & "Plugins\regexpfilter.xml")
                xmlNodelist = xdoc.GetElementsByTagName("XMLVersion")
                version = xmlNodelist(0).InnerText
                xmlNodelist = xdoc.GetElementsByTagName("Agressivity")
                agressivity = xmlNodelist(0).InnerText

                xmlNodelist = xdoc.GetElementsByTagName("PUBLIC")
                ' The date is the first attribute of the first PUBLIC element, converted to Date
                ' under the current culture. A PUBLIC element with no attributes throws.
                datum = xmlNodelist(0).Attributes(0).Value
                xmlNodelist = xdoc.GetElementsByTagName("EXPRESSION")
                ' The seven arrays are parallel: index i in each describes the same EXPRESSION
                ' element. ReDim makes each one Count long.
                ReDim _name(xmlNodelist.Count - 1)
                ReDim _description(xmlNodelist.Count - 1)
                ReDim _regexp(xmlNodelist.Count - 1)
                ReDim _propability(xmlNodelist.Count - 1)
                ReDim _active(xmlNodelist.Count - 1)
                ReDim _field(xmlNodelist.Count - 1)
                ReDim _type(xmlNodelist.Count - 1)
                For i = 0 To xmlNodelist.Count - 1
                    ' Attribute order is name, description, pattern, probability, active, field,
                    ' type. Probability, field and type must be numeric text, and active must
                    ' convert to Boolean. Otherwise the read throws midway and leaves the earlier
                    ' indexes filled.
                    _name(i) = xmlNodelist(i).Attributes(0).Value
                    _description(i) = xmlNodelist(i).Attributes(1).Value
                    _regexp(i) = xmlNodelist(i).Attributes(2).Value
                    _propability(i) = xmlNodelist(i).Attributes(3).Value
                    _active(i) = xmlNodelist(i).Attributes(4).Value
                    _field(i) = xmlNodelist(i).Attributes(5).Value
                    _type(i) = xmlNodelist(i).Attributes(6).Value
                Next
                Return Me
            End Function

        End Class

    End Class

End Class
