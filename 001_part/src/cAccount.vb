Imports System.Xml

''' <summary>
''' Holds the settings of one account in memory, mirroring that account's element in VisendoMCS.xml
''' under the server path. getAccount fills the properties, save writes them back by child position,
''' and writexml creates the empty element skeleton that save expects.
''' </summary>
Public Class cAccount

#Region "properties"

#Region "wochentage"
    ''' <summary>
    ''' Weekday flags filled by getAccount from the MO to SO attributes of the schedule_weekly
    ''' element, one property per attribute.
    ''' </summary>
    Private _Montag As Boolean
    Public Property Montag() As Boolean
        Get
            Return _Montag
        End Get
        Set(ByVal value As Boolean)
            _Montag = value
        End Set
    End Property

    Private _Dienstag As Boolean
    Public Property Dienstag() As Boolean
        Get
            Return _Dienstag
        End Get
        Set(ByVal value As Boolean)
            _Dienstag = value
        End Set
    End Property

    Private _Mittwoch As Boolean
    Public Property Mittwoch() As Boolean
        Get
            Return _Mittwoch
        End Get
        Set(ByVal value As Boolean)
            _Mittwoch = value
        End Set
    End Property

    Private _Donnerstag As Boolean
    Public Property Donnerstag() As Boolean
        Get
            Return _Donnerstag
        End Get
        Set(ByVal value As Boolean)
            _Donnerstag = value
        End Set
    End Property
    Private _Freitag As Boolean
    Public Property Freitag() As Boolean
        Get
            Return _Freitag
        End Get
        Set(ByVal value As Boolean)
            _Freitag = value
        End Set
    End Property

    Private _Samstag As Boolean
    Public Property Samstag() As Boolean
        Get
            Return _Samstag
        End Get
        Set(ByVal value As Boolean)
            _Samstag = value
        End Set
    End Property

    Private _Sonntag As Boolean
    Public Property Sonntag() As Boolean
        Get
            Return _Sonntag
        End Get
        Set(ByVal value As Boolean)
            _Sonntag = value
        End Set
    End Property

#End Region

#Region "Schedule"
    ''' <summary>
    ''' Schedule flags: daily comes from the schedule_daily element's text, while weekly and monthly
    ''' come from the "on" attribute of their elements.
    ''' </summary>
    Private _schedule_daily As Boolean
    Public Property Schedule_daily() As Boolean
        Get
            Return _schedule_daily
        End Get
        Set(ByVal value As Boolean)
            _schedule_daily = value
        End Set
    End Property

    Private _schedule_weekly As Boolean
    Public Property Schedule_weekly() As Boolean
        Get
            Return _schedule_weekly
        End Get
        Set(ByVal value As Boolean)
            _schedule_weekly = value
        End Set
    End Property

    Private _schedule_monthly As Boolean
    Public Property Schedule_monthly() As Boolean
        Get
            Return _schedule_monthly
        End Get
        Set(ByVal value As Boolean)
            _schedule_monthly = value
        End Set
    End Property

#End Region

#Region "Mailsize"
    ''' <summary>
    ''' Read from the "on" attribute of the mailsize element; Maxmailsize, Mailstart and Mailstop
    ''' hold that element's length, from and to attributes.
    ''' </summary>
    Private _mailsize As Boolean
    Public Property Mailsize() As Boolean
        Get
            Return _mailsize
        End Get
        Set(ByVal value As Boolean)
            _mailsize = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Backing field of Sendspam as well; VB names are case-insensitive, so _sendspam in that
    ''' property refers to this field.
    ''' </summary>
    Private _Sendspam As Boolean
    Private _AccountName As String
    Public Property Accountname() As String
        Get
            Return _AccountName
        End Get
        Set(ByVal value As String)
            _AccountName = value
        End Set
    End Property

    Private _attachmentextract As Boolean
    Public Property Attachmentextract() As Boolean
        Get
            Return _attachmentextract
        End Get
        Set(ByVal value As Boolean)
            _attachmentextract = value
        End Set
    End Property

    ''' <summary>
    ''' gibt an ob zu einem Account Spam gesendet werden soll
    ''' </summary>
    Public Property Sendspam() As Boolean
        Get

            Return _sendspam
        End Get
        Set(ByVal value As Boolean)

            _sendspam = value
        End Set
    End Property


#Region "Accountspecific Antispamsettings"

    ''' <summary>
    ''' Mapped to the maxmailnumber element, child index 8; save always writes it, so the default 0
    ''' is stored as "0".
    ''' </summary>
    Private _maxmailnumber As Integer
    Public Property maxmailnumber() As Integer
        Get
            Return _maxmailnumber
        End Get
        Set(ByVal value As Integer)
            _maxmailnumber = value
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

    ''' <summary>
    ''' Kept as free text from the learningmethod element; save leaves the stored value unchanged
    ''' when this is empty.
    ''' </summary>
    Private _learningmethod As String
    Public Property Learningmethod() As String
        Get
            Return _learningmethod
        End Get
        Set(ByVal value As String)
            _learningmethod = value
        End Set
    End Property

    Private _strongrule As Boolean
    Public Property strongrule() As Boolean
        Get
            Return _strongrule
        End Get
        Set(ByVal value As Boolean)
            _strongrule = value
        End Set
    End Property

    Private _learnfriends As Boolean
    Public Property learnfriends() As Boolean
        Get
            Return _learnfriends
        End Get
        Set(ByVal value As Boolean)
            _learnfriends = value
        End Set
    End Property

    Private _learnblocked As Boolean
    Public Property Learnblocked() As Boolean
        Get
            Return _learnblocked
        End Get
        Set(ByVal value As Boolean)
            _learnblocked = value
        End Set
    End Property

    Private _learnresend As Boolean
    Public Property Learnresend() As Boolean
        Get
            Return _learnresend
        End Get
        Set(ByVal value As Boolean)
            _learnresend = value
        End Set
    End Property

    Private _ignorehtmltags As Boolean
    Public Property Ignorehtmltags() As Boolean
        Get
            Return _ignorehtmltags
        End Get
        Set(ByVal value As Boolean)
            _ignorehtmltags = value
        End Set
    End Property

    Private _recheckfriends As Boolean
    Public Property Recheckfriends() As Boolean
        Get
            Return _recheckfriends
        End Get
        Set(ByVal value As Boolean)
            _recheckfriends = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Mapped to the datadir element, child index 2, not to an element named path.
    ''' </summary>
    Private _path As String
    Public Property Path() As String
        Get
            Return _path
        End Get
        Set(ByVal value As String)
            _path = value
        End Set
    End Property

    Private _Hostname As String
    Public Property Hostname() As String
        Get
            Return _Hostname
        End Get
        Set(ByVal value As String)
            _Hostname = value
        End Set
    End Property

    ''' <summary>
    ''' Mapped to the port element; save always writes it, so an unset port is stored as "0", while
    ''' a value of 110 becomes "110".
    ''' </summary>
    Private _port As Integer
    Public Property Port() As Integer
        Get
            Return _port
        End Get
        Set(ByVal value As Integer)
            _port = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as the "on" attribute of the singleaccount element; the two-argument constructor also
    ''' derives it from its Integer argument.
    ''' </summary>
    Private _SingleAccount As Boolean
    Public Property SingleAccount() As Boolean
        Get
            Return _SingleAccount
        End Get
        Set(ByVal value As Boolean)
            _SingleAccount = value
        End Set
    End Property

    ''' <summary>
    ''' String read from the servertype element, separate from the Integer argument of the
    ''' constructor, which only decides SingleAccount.
    ''' </summary>
    Private _Accounttyp As String
    Public Property Accounttyp() As String
        Get
            Return _Accounttyp
        End Get
        Set(ByVal value As String)
            _Accounttyp = value
        End Set
    End Property
    Private _user As String
    Public Property User() As String
        Get
            Return _user
        End Get
        Set(ByVal value As String)
            _user = value
        End Set
    End Property
    ''' <summary>
    ''' Mapped to the pwd element at child index 9; save skips it when empty so an existing value
    ''' stays.
    ''' </summary>
    Private _pass As String
    Public Property Pass() As String
        Get
            Return _pass
        End Get
        Set(ByVal value As String)
            _pass = value
        End Set
    End Property

    Private _address As String
    Public Property Address() As String
        Get
            Return _address
        End Get
        Set(ByVal value As String)
            _address = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as the "on" attribute of the leavemail element, child index 1.
    ''' </summary>
    Private _mailsbehalten As Boolean
    Public Property Mails_behalten() As Boolean
        Get
            Return _mailsbehalten
        End Get
        Set(ByVal value As Boolean)
            _mailsbehalten = value
        End Set
    End Property
    Private _allowanonym As Boolean
    Public Property Allow_Anonym() As Boolean
        Get
            Return _allowanonym
        End Get
        Set(ByVal value As Boolean)
            _allowanonym = value
        End Set
    End Property

#Region "checktimes"
    ''' <summary>
    ''' Intervall, Checktime, Start and Stopp map to the intervall, checktime, start and stop
    ''' elements at child indices 20 to 23; Start and Stopp stay strings and are not parsed as times
    ''' here.
    ''' </summary>
    Private _intervall As Boolean
    Public Property Intervall() As Boolean
        Get
            Return _intervall
        End Get
        Set(ByVal value As Boolean)
            _intervall = value
        End Set
    End Property

    Private _checktime As Integer
    Public Property Checktime() As Integer
        Get
            Return _checktime
        End Get
        Set(ByVal value As Integer)
            _checktime = value
        End Set
    End Property

    Private _start As String
    Public Property Start() As String
        Get
            Return _start
        End Get
        Set(ByVal value As String)
            _start = value
        End Set
    End Property

    Private _stop As String
    Public Property Stopp() As String
        Get
            Return _stop
        End Get
        Set(ByVal value As String)
            _stop = value
        End Set
    End Property

#End Region

#End Region

#Region "Methods & Functions"

    ''' <summary>
    ''' Leaves every field at its default (False, 0 or Nothing), so save would write False and 0
    ''' values but skip all string fields.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Sets only the name and the single-account flag: Accounttyp 0 gives SingleAccount True, and
    ''' any other number, for example 1 or -1, gives False.
    ''' </summary>
    Sub New(ByVal Accountname As String, ByVal Accounttyp As Integer)
        Me.Accountname = Accountname
        If Accounttyp = 0 Then Me.SingleAccount = True Else Me.SingleAccount = False
    End Sub

    ''' <summary>
    ''' Reports whether VisendoMCS.xml in the server path contains at least one element whose tag
    ''' equals the given name.
    ''' </summary>
    Shared Function Exists(ByVal name As String) As Boolean
        Dim xml As New XmlDocument
        ' Clearing the resolver stops Load from fetching external DTDs or entities referenced by
        ' the file.
        xml.XmlResolver = Nothing
        xml.Load(getServerpath() & "VisendoMCS.xml")
        ' GetElementsByTagName searches every depth, so a name equal to a field tag such as "port"
        ' also yields True.
        If xml.GetElementsByTagName(name).Count = 0 Then Return False Else Return True
    End Function
    ''' <summary>
    ''' Fills this instance from the configuration entry at Accountindex and returns it. Element
    ''' fields use getConfigField(tag, "Index", index, ""), while attribute fields pass the
    ''' attribute name first and the element name last, for example ("on", ..., "singleaccount").
    ''' </summary>
    Public Function getAccount(ByVal Accountname As String, ByVal Accountindex As Integer) As cAccount

        ' Method and Command are assigned before any getConfigField call in this method, so they
        ' must stay ahead of the field reads.
        Method = "get"
        Command = "VisendoAntispam.Accounts"
        Me.Accountname = Accountname
        ' The "on" attribute of singleaccount; leavemail, schedule_weekly, schedule_monthly and
        ' mailsize are read the same way below.
        Me.SingleAccount = getConfigField("on", "Index", Accountindex, "singleaccount")
        Me.Mails_behalten = getConfigField("on", "Index", Accountindex, "leavemail")
        Me.Path = getConfigField("datadir", "Index", Accountindex, "")
        Me.Allow_Anonym = getConfigField("allowanonym", "Index", Accountindex, "")
        Me.Address = getConfigField("dest", "Index", Accountindex, "")
        Me.Hostname = getConfigField("pophost", "Index", Accountindex, "")
        Me.Accounttyp = getConfigField("servertype", "Index", Accountindex, "")
        Me.Port = getConfigField("port", "Index", Accountindex, "")
        Me.maxmailnumber = getConfigField("maxmailnumber", "Index", Accountindex, "")
        Me.Pass = getConfigField("pwd", "Index", Accountindex, "")
        Me.User = getConfigField("uid", "Index", Accountindex, "")
        Me.Sendspam = getConfigField("sendspam", "Index", Accountindex, "")
        Me.Aggressivity = getConfigField("aggressivity", "Index", Accountindex, "")
        Me.Learningmethod = getConfigField("learningmethod", "Index", Accountindex, "")
        Me.strongrule = getConfigField("strongrule", "Index", Accountindex, "")
        Me.learnfriends = getConfigField("learnfriends", "Index", Accountindex, "")
        Me.Learnblocked = getConfigField("learnblocked", "Index", Accountindex, "")
        Me.Learnresend = getConfigField("learnresend", "Index", Accountindex, "")
        Me.Ignorehtmltags = getConfigField("ignorehtmltags", "Index", Accountindex, "")
        Me.Recheckfriends = getConfigField("recheckfriends", "Index", Accountindex, "")
        Me.Intervall = getConfigField("intervall", "Index", Accountindex, "")
        Me.Checktime = getConfigField("checktime", "Index", Accountindex, "")
        Me.Start = getConfigField("start", "Index", Accountindex, "")
        Me.Stopp = getConfigField("stop", "Index", Accountindex, "")
        Me.Attachmentextract = getConfigField("attachmentextract", "Index", Accountindex, "")
        Me.Schedule_daily = getConfigField("schedule_daily", "Index", Accountindex, "")
        ' Weekday attributes below are read by their short tags MO to SO with an empty element
        ' argument, unlike the "on" flag above.
        Me.Schedule_weekly = getConfigField("on", "Index", Accountindex, "schedule_weekly")
        Me.Montag = getConfigField("MO", "Index", Accountindex, "")
        Me.Dienstag = getConfigField("DI", "Index", Accountindex, "")
        Me.Mittwoch = getConfigField("MI", "Index", Accountindex, "")
        Me.Donnerstag = getConfigField("DO", "Index", Accountindex, "")
        Me.Freitag = getConfigField("FR", "Index", Accountindex, "")
        Me.Samstag = getConfigField("SA", "Index", Accountindex, "")
        Me.Sonntag = getConfigField("SO", "Index", Accountindex, "")
        Me.Schedule_monthly = getConfigField("on", "Index", Accountindex, "schedule_monthly")
        ' Read with the lowercase tag day_of_month.
        Me.DayOfMonth = getConfigField("day_of_month", "Index", Accountindex, "")
        Me.Mailsize = getConfigField("on", "Index", Accountindex, "mailsize")
        ' The mailsize attributes length, from and to are read by their tag names with an empty
        ' element argument.
        Me.Maxmailsize = getConfigField("length", "Index", Accountindex, "")
        Me.Mailstart = getConfigField("from", "Index", Accountindex, "")
        Me.Mailstop = getConfigField("to", "Index", Accountindex, "")
        ' Returns this same instance rather than a new object, so calling it on an existing
        ' account overwrites that object's assigned properties.
        Return Me
    End Function


    Function getRSS(ByVal NameOfAccount As String)

    End Function
    ''' <summary>
    ''' Builds a two-column table of sender and recipient pairs from the mailing-list configuration
    ''' entries.
    ''' </summary>
    Public Function getMailingList() As DataTable
        Dim x As DataColumn ' Spaltenvariable
        Dim TAB As New DataTable
        Dim n As DataRow

        'füge neue Spalten hinzu

        'Spalte vorbereiten

        x = New DataColumn("Absender")

        'Spalte hinzufügen
        TAB.Columns.Add(x)

        'Spalte vorbereiten
        x = New DataColumn("Empfänger")
        'Spalte hinzufügen

        TAB.Columns.Add(x)

        ' Method and Command are set first, then the all-empty getConfigField call below yields
        ' the entries that become rows.
        Method = "get"
        Command = "VisendoAntispam.Mailinglists"
        ' Each DictionaryEntry becomes one row; columns are filled by position, so the order
        ' Absender then Empfänger set above must match Key then Value.
        For Each eintrag As DictionaryEntry In getConfigField("", "", "", "")

            n = TAB.NewRow
            n(0) = eintrag.Key
            n(1) = eintrag.Value
            TAB.Rows.Add(n)

        Next

        ' With no entries the table still has both columns but zero rows.
        Return TAB

    End Function
    ''' <summary>
    ''' erzeugt einen neuen Account mit dem Namen Name
    ''' </summary>
    ''' <param name="Name">Name des Accounts</param>
    Sub createAccount(ByVal Name As String)
        ' Creating only adds the empty element skeleton; values are written afterwards through
        ' save, which needs that skeleton to exist.
        writexml(Name)
    End Sub


    ''' <summary>
    ''' Lists all accounts from the account info entries, giving each only a name and single-account
    ''' flag.
    ''' </summary>
    Function getAllAccounts() As AccountCollection

        Method = "get"
        Command = "VisendoAntispam.AccountInfo"
        Dim coll As New AccountCollection
        ' Each entry goes through the two-argument constructor: Key becomes Accountname and Value
        ' is treated as the Integer type, so a Value of 0 marks a single account; all other
        ' settings stay at defaults until getAccount is called.
        For Each eintrag As DictionaryEntry In getConfigField("", "", "", "")
            ' Haupteinträge durchlaufen und auslesen
            coll.Add(New cAccount(eintrag.Key, eintrag.Value))
        Next
        ' Returns an empty collection rather than Nothing when there are no entries.
        Return coll
    End Function

    ''' <summary>
    ''' Adds an empty account element named after the account to VisendoMCS.xml unless an element
    ''' with that tag already exists anywhere in the file.
    ''' </summary>
    Private Sub writexml(ByVal accountname As String)
        Dim xmldoc As New XmlDocument
        xmldoc.XmlResolver = Nothing
        xmldoc.Load(getServerpath() & "VisendoMCS.xml")


        ' The guard prevents duplicate account elements; save addresses an account by taking the
        ' first element with its name.
        If xmldoc.GetElementsByTagName(accountname).Count = 0 Then


            ' Declare variables.
            Dim xmlaccounts As XmlNodeList = xmldoc.GetElementsByTagName("accounts")
            ' The account name becomes the element tag, so it must be a valid XML name without
            ' spaces or a leading digit, or CreateElement throws an XmlException.
            Dim xnlaccount As XmlElement = xmldoc.CreateElement(accountname)
            Dim xaon As XmlAttribute
            Dim xael As XmlAttribute
            Dim xaweekly As XmlAttribute
            Dim xamonthly As XmlAttribute
            Dim xamailsize As XmlAttribute
            Dim xamo As XmlAttribute
            Dim xadi As XmlAttribute
            Dim xami As XmlAttribute
            Dim xado As XmlAttribute
            Dim xafr As XmlAttribute
            Dim xasa As XmlAttribute
            Dim xaso As XmlAttribute
            Dim xadom As XmlAttribute
            Dim xalength As XmlAttribute
            Dim xafrom As XmlAttribute
            Dim xato As XmlAttribute
            Dim xnlsingleaccount As XmlElement
            Dim xnlleavemail As XmlElement
            Dim xnlpath As XmlElement
            Dim xnlallowanonym As XmlElement
            Dim xnldest As XmlElement
            Dim xnlpophost As XmlElement
            Dim xnlservertype As XmlElement
            Dim xnlport As XmlElement
            Dim xnlmaxmailnumber As XmlElement
            Dim xnlpwd As XmlElement
            Dim xnluid As XmlElement
            Dim xnlsendspam As XmlElement
            Dim xnlaggressivity As XmlElement
            Dim xnllearningmethod As XmlElement
            Dim xnlstrongrule As XmlElement
            Dim xnllearnfriends As XmlElement
            Dim xnllearnblocked As XmlElement
            Dim xnllearnresend As XmlElement
            Dim xnlignorehtmltags As XmlElement
            Dim xnlrecheckfriends As XmlElement
            Dim xnlintervall As XmlElement
            Dim xnlchecktime As XmlElement
            Dim xnlstart As XmlElement
            Dim xnlstop As XmlElement
            Dim xnlattachmentextract As XmlElement
            Dim xnlschedule_daily As XmlElement
            Dim xnlschedule_weekly As XmlElement
            Dim xnlschedule_monthly As XmlElement
            Dim xnlmailsize As XmlElement

            ' Create elements
            xnlsingleaccount = xmldoc.CreateElement("singleaccount")
            xnlleavemail = xmldoc.CreateElement("leavemail")
            xnlpath = xmldoc.CreateElement("datadir")
            xnlallowanonym = xmldoc.CreateElement("allowanonym")
            xnldest = xmldoc.CreateElement("dest")
            xnlpophost = xmldoc.CreateElement("pophost")
            xnlservertype = xmldoc.CreateElement("servertype")
            xnlport = xmldoc.CreateElement("port")
            xnlmaxmailnumber = xmldoc.CreateElement("maxmailnumber")
            xnlpwd = xmldoc.CreateElement("pwd")
            xnluid = xmldoc.CreateElement("uid")
            xnlsendspam = xmldoc.CreateElement("sendspam")
            xnlaggressivity = xmldoc.CreateElement("aggressivity")
            xnllearningmethod = xmldoc.CreateElement("learningmethod")
            xnlstrongrule = xmldoc.CreateElement("strongrule")
            xnllearnfriends = xmldoc.CreateElement("learnfriends")
            xnllearnblocked = xmldoc.CreateElement("learnblocked")
            xnllearnresend = xmldoc.CreateElement("learnresend")
            xnlignorehtmltags = xmldoc.CreateElement("ignorehtmltags")
            xnlrecheckfriends = xmldoc.CreateElement("recheckfriends")
            xnlintervall = xmldoc.CreateElement("intervall")
            xnlchecktime = xmldoc.CreateElement("checktime")
            xnlstart = xmldoc.CreateElement("start")
            xnlstop = xmldoc.CreateElement("stop")
            xnlattachmentextract = xmldoc.CreateElement("attachmentextract")
            xnlschedule_daily = xmldoc.CreateElement("schedule_daily")
            xnlschedule_weekly = xmldoc.CreateElement("schedule_weekly")
            xnlschedule_monthly = xmldoc.CreateElement("schedule_monthly")
            xnlmailsize = xmldoc.CreateElement("mailsize")

            ' Create attributes.
            xaon = xmldoc.CreateAttribute("on")
            ' Each "on" attribute is its own node because one attribute node can be attached to
            ' only one element.
            xael = xmldoc.CreateAttribute("on")
            xaweekly = xmldoc.CreateAttribute("on")
            xamonthly = xmldoc.CreateAttribute("on")
            xamailsize = xmldoc.CreateAttribute("on")
            xamo = xmldoc.CreateAttribute("MO")
            xadi = xmldoc.CreateAttribute("DI")
            xami = xmldoc.CreateAttribute("MI")
            xado = xmldoc.CreateAttribute("DO")
            xafr = xmldoc.CreateAttribute("FR")
            xasa = xmldoc.CreateAttribute("SA")
            xaso = xmldoc.CreateAttribute("SO")
            xadom = xmldoc.CreateAttribute("Day_of_month")
            xalength = xmldoc.CreateAttribute("length")
            xafrom = xmldoc.CreateAttribute("from")
            xato = xmldoc.CreateAttribute("to")

            ' Add the attributes to the elements.
            xnlsingleaccount.Attributes.Append(xaon)
            xnlleavemail.Attributes.Append(xael)
            ' Attribute order is fixed here: "on" is always index 0, followed by MO to SO for
            ' schedule_weekly and length, from, to for mailsize, matching the Attributes indexes
            ' used by save.
            xnlschedule_weekly.Attributes.Append(xaweekly)
            xnlschedule_weekly.Attributes.Append(xamo)
            xnlschedule_weekly.Attributes.Append(xadi)
            xnlschedule_weekly.Attributes.Append(xami)
            xnlschedule_weekly.Attributes.Append(xado)
            xnlschedule_weekly.Attributes.Append(xafr)
            xnlschedule_weekly.Attributes.Append(xasa)
            xnlschedule_weekly.Attributes.Append(xaso)
            xnlschedule_monthly.Attributes.Append(xamonthly)
            xnlschedule_monthly.Attributes.Append(xadom)
            xnlmailsize.Attributes.Append(xamailsize)
            xnlmailsize.Attributes.Append(xalength)
            xnlmailsize.Attributes.Append(xafrom)
            xnlmailsize.Attributes.Append(xato)

            ' The append order fixes the child indices save relies on: singleaccount is 0, datadir
            ' 2, port 7, pwd 9, schedule_weekly 26 and mailsize 28. Inserting or reordering a
            ' child shifts every later index.
            xnlaccount.AppendChild(xnlsingleaccount)
            xnlaccount.AppendChild(xnlleavemail)
            xnlaccount.AppendChild(xnlpath)
            xnlaccount.AppendChild(xnlallowanonym)
            xnlaccount.AppendChild(xnldest)
            xnlaccount.AppendChild(xnlpophost)
            xnlaccount.AppendChild(xnlservertype)
            xnlaccount.AppendChild(xnlport)
            xnlaccount.AppendChild(xnlmaxmailnumber)
            xnlaccount.AppendChild(xnlpwd)
            xnlaccount.AppendChild(xnluid)
            xnlaccount.AppendChild(xnlsendspam)
            xnlaccount.AppendChild(xnlaggressivity)
            xnlaccount.AppendChild(xnllearningmethod)
            xnlaccount.AppendChild(xnlstrongrule)
            xnlaccount.AppendChild(xnllearnfriends)
            xnlaccount.AppendChild(xnllearnblocked)
            xnlaccount.AppendChild(xnllearnresend)
            xnlaccount.AppendChild(xnlignorehtmltags)
            xnlaccount.AppendChild(xnlrecheckfriends)
            xnlaccount.AppendChild(xnlintervall)
            xnlaccount.AppendChild(xnlchecktime)
            xnlaccount.AppendChild(xnlstart)
            xnlaccount.AppendChild(xnlstop)
            xnlaccount.AppendChild(xnlattachmentextract)
            xnlaccount.AppendChild(xnlschedule_daily)
            xnlaccount.AppendChild(xnlschedule_weekly)
            xnlaccount.AppendChild(xnlschedule_monthly)
            xnlaccount.AppendChild(xnlmailsize)
            ' The account goes under the first accounts element found in the document.
            xmlaccounts(0).AppendChild(xnlaccount)

        End If

        ' The file is saved in both branches, even when nothing was added.
        xmldoc.Save(getServerpath() & "VisendoMCS.xml")



    End Sub
    ''' <summary>
    ''' Writes the given account's properties into its existing element by child position, as laid
    ''' out by writexml, then saves the file.
    ''' </summary>
    Public Sub save(ByVal Account As cAccount)


        Dim xml As New XmlDocument
        Dim nl As XmlNodeList
        xml.XmlResolver = Nothing
        xml.Load(getServerpath() & "VisendoMCS.xml")

        With Account
            ' Only nl(0) is used, so the account element must already exist, for example through
            ' createAccount, and the first element with that tag wins.
            nl = xml.GetElementsByTagName(.Accountname)

                ' Booleans are converted to their text form, so True is stored as "True" and False
                ' as "False".
                nl(0).ChildNodes(0).Attributes(0).Value = .SingleAccount

                nl(0).ChildNodes(1).Attributes(0).Value = .Mails_behalten

                ' In VB an empty string equals vbNullString here, so both Nothing and "" skip the
                ' write and keep the value already stored in the file.
                If .Path <> vbNullString Then
                    nl(0).ChildNodes(2).InnerText = .Path
                End If

                nl(0).ChildNodes(3).InnerText = .Allow_Anonym

                If .Address <> vbNullString Then
                    nl(0).ChildNodes(4).InnerText = .Address
                End If

                If .Hostname <> vbNullString Then
                    nl(0).ChildNodes(5).InnerText = .Hostname
                End If

                If .Accounttyp <> vbNullString Then
                    nl(0).ChildNodes(6).InnerText = .Accounttyp
                End If

                ' Number and Boolean fields have no empty check and are written every time,
                ' including defaults such as 0 or False.
                nl(0).ChildNodes(7).InnerText = .Port

                nl(0).ChildNodes(8).InnerText = .maxmailnumber

                If .Pass <> vbNullString Then
                    nl(0).ChildNodes(9).InnerText = .Pass
                End If

                If .User <> vbNullString Then
                    nl(0).ChildNodes(10).InnerText = .User
                End If

                nl(0).ChildNodes(11).InnerText = .Sendspam

                nl(0).ChildNodes(12).InnerText = .Aggressivity

                If .Learningmethod <> vbNullString Then
                    nl(0).ChildNodes(13).InnerText = .Learningmethod
                End If

                nl(0).ChildNodes(14).InnerText = .strongrule

                nl(0).ChildNodes(15).InnerText = .learnfriends

                nl(0).ChildNodes(16).InnerText = .Learnblocked

                nl(0).ChildNodes(17).InnerText = .Learnresend

                nl(0).ChildNodes(18).InnerText = .Ignorehtmltags

                nl(0).ChildNodes(19).InnerText = .Recheckfriends

                nl(0).ChildNodes(20).InnerText = .Intervall

                nl(0).ChildNodes(21).InnerText = .Checktime

                If .Start <> vbNullString Then
                    nl(0).ChildNodes(22).InnerText = .Start
                End If

                If .Stopp <> vbNullString Then
                    nl(0).ChildNodes(23).InnerText = .Stopp
                End If

                nl(0).ChildNodes(24).InnerText = .Attachmentextract

                nl(0).ChildNodes(25).InnerText = .Schedule_daily

                ' Attribute 0 of schedule_weekly is the "on" flag; the weekday attributes follow
                ' it.
                nl(0).ChildNodes(26).Attributes(0).Value = .Schedule_weekly

                ' The weekday attributes (MO to SO) after "on": only the chosen day is True.
                If .Day <> vbNullString Then
                    For Each weekday As XmlAttribute In nl(0).ChildNodes(26).Attributes
                        ' With Day "mi", ToUpper gives "MI", so MI is set to "True" and MO, DI,
                        ' DO, FR, SA and SO to "False"; a Day matching no attribute sets all of
                        ' them to "False".
                        If weekday.Name <> "on" Then weekday.Value = (weekday.Name = .Day.ToUpper)
                    Next
                End If

                ' Only the "on" flag of schedule_monthly, attribute 0, is written here.
                nl(0).ChildNodes(27).Attributes(0).Value = .Schedule_monthly

                nl(0).ChildNodes(28).Attributes(0).Value = .Mailsize

                ' Attribute 1 of mailsize is length; from and to follow at 2 and 3, each written
                ' only when not empty.
                nl(0).ChildNodes(28).Attributes(1).Value = .Maxmailsize

                If .Mailstart <> vbNullString Then
                    nl(0).ChildNodes(28).Attributes(2).Value = .Mailstart
                End If

                If .Mailstop <> vbNullString Then
                    nl(0).ChildNodes(28).Attributes(3).Value = .Mailstop
                End If
        End With

        ' The whole document is written back, replacing the file at the server path.
        xml.Save(getServerpath() & "VisendoMCS.xml")

    End Sub
#End Region


    ''' <summary>
    ''' Read from the "from" attribute of mailsize and written back to attribute 2 only when not
    ''' empty.
    ''' </summary>
    Private _mailstart As String
    Public Property Mailstart() As String
        Get
            Return _mailstart

        End Get
        Set(ByVal value As String)
            _mailstart = value
        End Set
    End Property

    ''' <summary>
    ''' Read from the "to" attribute of mailsize and written back to attribute 3 only when not
    ''' empty.
    ''' </summary>
    Private _mailstop As String
    Public Property Mailstop() As String
        Get
            Return _mailstop
        End Get
        Set(ByVal value As String)
            _mailstop = value
        End Set
    End Property

    ''' <summary>
    ''' Read from the "length" attribute of mailsize and always written back as text, so 0 is stored
    ''' as "0".
    ''' </summary>
    Private _maxmailsize As Integer
    Public Property Maxmailsize() As Integer
        Get
            Return _maxmailsize
        End Get
        Set(ByVal value As Integer)
            _maxmailsize = value
        End Set
    End Property

    ''' <summary>
    ''' Used by save to choose the single weekday attribute of schedule_weekly that becomes True;
    ''' the comparison uses its upper-case form.
    ''' </summary>
    Private _day As String
    Public Property Day() As String
        Get
            Return _day
        End Get
        Set(ByVal value As String)
            _day = value
        End Set
    End Property

    ''' <summary>
    ''' Filled by getAccount from the day_of_month field.
    ''' </summary>
    Private _dayofmonth As Integer
    Public Property DayOfMonth() As Integer
        Get
            Return _dayofmonth
        End Get
        Set(ByVal value As Integer)
            _dayofmonth = value
        End Set
    End Property

End Class
