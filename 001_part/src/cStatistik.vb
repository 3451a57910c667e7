' Loads per-user daily mail and spam counts from an XML report and offers filtered and aggregated
' views of them. cStatistik.GetItems reads the report and turns each child of the elements named
' by User into a Statistikitem. The resulting StatistikItemcollection is a list whose methods
' filter by user and date range or sum days into weekly buckets. Each filter returns a new
' OutputStatistikitemcollection that holds the same item objects, not copies. GetMinDate and
' GetMaxDate supply the date range that the weekly grouping walks.
Option Strict On

Imports Microsoft.VisualBasic
Imports System
Imports System.Xml


Public Class cStatistik

    Private XMLReader As XmlReader
    Private _filepath As String
    Private _type As String

    Private _user As String
    ''' <summary>
    ''' Shared, so setting bound through any instance changes it for every cStatistik.
    ''' </summary>
    Private Shared _bound As String

    Public Shared Property bound() As String
        Get
            Return _bound
        End Get
        Set(ByVal Value As String)
            _bound = Value
        End Set
    End Property

    Public Property Filepath() As String
        Get
            Return _filepath
        End Get
        Set(ByVal Value As String)
            _filepath = Value
        End Set
    End Property

    Public Property StatType() As String
        Get
            Return _type
        End Get
        Set(ByVal Value As String)
            _type = Value
        End Set
    End Property

    Public Property User() As String
        Get
            Return _user
        End Get
        Set(ByVal Value As String)
            _user = Value
        End Set
    End Property

    ''' <summary>
    ''' Every element whose tag name equals User is a group, and each of its children becomes one
    ''' item. Attributes are read by position, not by name: date, total mails, spam mails, total
    ''' size, spam size. A child with fewer than five attributes throws, as does text that CType
    ''' cannot convert to Date or Integer.
    ''' </summary>
    Public Function GetItems() As StatistikItemcollection
        Dim xmldoc As New XmlDocument
        ' The path is built by plain string concatenation, so getServerpath's result must end with
        ' a path separator.
        xmldoc.Load(getServerpath() + "Reports\VisendoAntispamStatistic.xml")
        Dim returnValue As New StatistikItemcollection
        Dim xmlNode As XmlNode
        Dim zaehler As Integer
        Dim StatistikItem As Statistikitem


        If bound = "inboundusers" Then
            For Each xmlNode In xmldoc.GetElementsByTagName(User)
                For zaehler = 0 To xmlNode.ChildNodes.Count - 1


                    ' xmlNode.Name is the matched tag, so each item's User equals the User
                    ' property used for the lookup.
                    StatistikItem = New Statistikitem(xmlNode.Name, CType(xmlNode.ChildNodes(zaehler).Attributes(0).Value, Date), _
                                                      CType(xmlNode.ChildNodes(zaehler).Attributes(1).Value, Integer), _
                                                      CType(xmlNode.ChildNodes(zaehler).Attributes(2).Value, Integer), _
                                                       CType(xmlNode.ChildNodes(zaehler).Attributes(3).Value, Integer), _
                                                      CType(xmlNode.ChildNodes(zaehler).Attributes(4).Value, Integer))

                    returnValue.Add(StatistikItem)
                Next
            Next
        Else
            For Each xmlNode In xmldoc.GetElementsByTagName(User)
                For zaehler = 0 To xmlNode.ChildNodes.Count - 1

                    StatistikItem = New Statistikitem(xmlNode.Name, CType(xmlNode.ChildNodes(zaehler).Attributes(0).Value, Date), _
                               CType(xmlNode.ChildNodes(zaehler).Attributes(1).Value, Integer), _
                               CType(xmlNode.ChildNodes(zaehler).Attributes(2).Value, Integer), _
                                CType(xmlNode.ChildNodes(zaehler).Attributes(3).Value, Integer), _
                               CType(xmlNode.ChildNodes(zaehler).Attributes(4).Value, Integer))
                    returnValue.Add(StatistikItem)
                Next
            Next

        End If
        Return returnValue

    End Function
End Class

''' <summary>
''' One user's counts and sizes for one day.
''' </summary>
Public Class Statistikitem
    Private _user As String
    Private _datum As DateTime
    Private _TotalDayEmails As Integer
    Private _SpamEmails As Integer
    Private _TotalDaySize As Integer
    Private _Spamsize As Integer

    Public Property datum() As DateTime
        Get
            Return _datum
        End Get
        Set(ByVal Value As DateTime)
            _datum = Value
        End Set
    End Property

    Public Property User() As String
        Get
            Return _user
        End Get
        Set(ByVal Value As String)
            _user = Value
        End Set
    End Property

    Public Property Spamsize() As Integer
        Get
            Return _Spamsize
        End Get
        Set(ByVal Value As Integer)
            _Spamsize = Value
        End Set
    End Property

    Public Property Totaldaysize() As Integer
        Get
            Return _TotalDaySize
        End Get
        Set(ByVal Value As Integer)
            _TotalDaySize = Value
        End Set
    End Property

    Public Property SpamEmails() As Integer
        Get
            Return _SpamEmails
        End Get
        Set(ByVal Value As Integer)
            _SpamEmails = Value
        End Set
    End Property

    Public Property TotalDayEmails() As Integer
        Get
            Return _TotalDayEmails
        End Get
        Set(ByVal Value As Integer)
            _TotalDayEmails = Value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Parameter order is total mails, spam mails, total size, spam size, which matches the
    ''' attribute order read in GetItems.
    ''' </summary>
    Public Sub New(ByVal User As String, ByVal datum As Date, ByVal sTotalDayEmails As Integer, ByVal sSpamEmails As Integer, ByVal sTotalDaySize As Integer, ByVal sSpamsize As Integer)
        _user = User
        _datum = datum
        _TotalDayEmails = sTotalDayEmails
        _SpamEmails = sSpamEmails
        _TotalDaySize = sTotalDaySize
        _Spamsize = sSpamsize
    End Sub
End Class

''' <summary>
''' List of daily items. The four totals below are stored values set from outside and are not
''' computed from the list contents.
''' </summary>
Public Class StatistikItemcollection
    Inherits List(Of Statistikitem)

    Private _UserMails As Integer
    Private _UserSpamMails As Integer
    Private _UserMailsize As Integer
    Private _UserSpamMailSize As Integer

    Public Property usermails() As Integer
        Get
            Return _UserMails
        End Get
        Set(ByVal Value As Integer)
            _UserMails = Value
        End Set
    End Property

    Public Property Userspammails() As Integer
        Get
            Return _UserSpamMails
        End Get
        Set(ByVal Value As Integer)
            _UserSpamMails = Value
        End Set
    End Property


    Public Property UserMailsize() As Integer
        Get
            Return _UserMailsize
        End Get
        Set(ByVal Value As Integer)
            _UserMailsize = Value
        End Set
    End Property

    Public Property UserspamMailSize() As Integer
        Get
            Return _UserSpamMailSize
        End Get
        Set(ByVal Value As Integer)
            _UserSpamMailSize = Value
        End Set
    End Property

    Public Sub New()

    End Sub

    Public Sub New(ByVal StatItem As Statistikitem)
        Me.Add(StatItem)
    End Sub

    ''' <summary>
    ''' Overloads hides List.Add for this signature only and forwards the item unchanged.
    ''' </summary>
    Public Overloads Sub Add(ByVal item As Statistikitem)

        MyBase.Add(item)

    End Sub

    ''' <summary>
    ''' Keeps items whose User equals Username. The returned collection shares its item objects with
    ''' this one, and its four totals start at zero.
    ''' </summary>
    Public Function GetMailPerUser(ByVal Username As String) As StatistikItemcollection
        Dim output As New OutputStatistikitemcollection

        For Each item As Statistikitem In Me
            If item.User = Username Then
                output.Add(item)
            End If
        Next

        Return output

    End Function

    ''' <summary>
    ''' Compares the full DateTime, time of day included, so an item whose datum carries a
    ''' non-midnight time never matches a pure date.
    ''' </summary>
    Public Function GetMailPerUserAndDate(ByVal Username As String, ByVal receiveDate As Date) As StatistikItemcollection
        Dim output As New OutputStatistikitemcollection

        For Each item As Statistikitem In Me
            If item.User = Username AndAlso item.datum = receiveDate Then
                output.Add(item)
            End If
        Next

        Return output

    End Function

    ''' <summary>
    ''' Passes today at midnight, so only items stored with a midnight time are found.
    ''' </summary>
    Public Function GetMailToday(ByVal Username As String) As StatistikItemcollection

        Return GetMailPerUserAndDate(Username, Date.Now.Date)

    End Function

    'Gibt alle Elemente zurück, die sich auf diese Woche beziehen
    Public Function GetMailPerWeek(ByVal Username As String) As StatistikItemcollection
        Dim output As New OutputStatistikitemcollection

        For Each item As Statistikitem In Me
            If item.User = Username Then
                ' Each case reaches back to Monday and forward to Sunday of the current week,
                ' comparing dates without their time. On a Wednesday the window is today−2 through
                ' today+4; on a Sunday it is today−6 through today.
                Select Case Date.Now.DayOfWeek
                    Case DayOfWeek.Monday
                        If Date.Now.Date <= item.datum.Date Then
                            If item.datum.Date <= Date.Now.Date.AddDays(6) Then
                                output.Add(item)
                            End If
                        End If
                    Case DayOfWeek.Tuesday
                        If Date.Now.Date.AddDays(-1) <= item.datum.Date Then
                            If item.datum.Date <= Date.Now.Date.AddDays(5) Then
                                output.Add(item)
                            End If
                        End If
                    Case DayOfWeek.Wednesday
                        If Date.Now.Date.AddDays(-2) <= item.datum.Date Then
                            If item.datum.Date <= Date.Now.Date.AddDays(4) Then
                                output.Add(item)
                            End If
                        End If
                    Case DayOfWeek.Thursday
                        If Date.Now.Date.AddDays(-3) <= item.datum.Date Then
                            If item.datum.Date <= Date.Now.Date.AddDays(3) Then
                                output.Add(item)
                            End If
                        End If
                    Case DayOfWeek.Friday
                        If Date.Now.Date.AddDays(-4) <= item.datum.Date Then
                            If item.datum.Date <= Date.Now.Date.AddDays(2) Then
                                output.Add(item)
                            End If
                        End If
                    Case DayOfWeek.Saturday
                        If Date.Now.Date.AddDays(-5) <= item.datum.Date Then
                            If item.datum.Date <= Date.Now.Date.AddDays(1) Then
                                output.Add(item)
                            End If
                        End If
                    Case DayOfWeek.Sunday
                        If Date.Now.Date.AddDays(-6) <= item.datum.Date Then
                            If item.datum.Date <= Date.Now.Date Then
                                output.Add(item)
                            End If
                        End If
                End Select

            End If
        Next

        Return output

    End Function

    ''' <summary>
    ''' Keeps the user's items whose year and month equal the current year and month.
    ''' </summary>
    Public Function GetMailPerMonth(ByVal Username As String) As StatistikItemcollection
        Dim output As New OutputStatistikitemcollection

        For Each item As Statistikitem In Me
            If item.User = Username Then
                If item.datum.Year = Date.Now.Year Then
                    If item.datum.Month = Date.Now.Month Then
                        output.Add(item)
                    End If
                End If
            End If
        Next

        Return output

    End Function

    ''' <summary>
    ''' Keeps the user's items from the given Month of the current year. A Month outside 1 to 12
    ''' matches nothing and gives an empty collection.
    ''' </summary>
    Public Function GetMailPerYear(ByVal Username As String, ByVal Month As Integer) As StatistikItemcollection
        Dim output As New OutputStatistikitemcollection

        For Each item As Statistikitem In Me
            If item.User = Username Then
                If item.datum.Year = Date.Now.Year Then
                    If item.datum.Month = Month Then
                        output.Add(item)
                    End If
                End If
            End If
        Next

        Return output

    End Function

    ''' <summary>
    ''' Username is not consulted; every item of every user is copied into the result.
    ''' </summary>
    Public Function GetAllMails(ByVal Username As String) As StatistikItemcollection
        Dim output As New OutputStatistikitemcollection

        For Each item As Statistikitem In Me
            output.Add(item)
        Next

        Return output
    End Function
    'Gibt alle Einträge zurück, die in Intervallen von Wochen des StatistikItemCollection zusammengefasst sind
    Public Function GetAllMailsAsWeeks(ByVal Username As String) As StatistikItemcollection
        Dim output As New OutputStatistikitemcollection
        Dim Date1 As DateTime
        Dim Date2 As DateTime
        Dim datumZwischen As DateTime

        Dim SpamMails As Integer
        Dim NormaleMail As Integer
        Dim SpamMailsize As Integer
        Dim NormaleMailsize As Integer
        Dim offen As Boolean

        ' Walks one day at a time from the earliest to the latest date and sums every item whose
        ' datum equals that day exactly, for all users. Username only labels the output rows.
        Date1 = GetMinDate()
        Date2 = GetMaxDate()
        datumZwischen = Date1
        ' The first boundary lies seven days after the start, and each later one seven days after
        ' the previous. The first bucket therefore covers eight days and later buckets seven: with
        ' the start as day 0, rows are emitted at day 7 (days 0–7) and day 14 (days 8–14).
        datumZwischen = datumZwischen.AddDays(7)

        Do Until Date1 > Date2


            For Each item As Statistikitem In Me
                If item.datum = Date1.Date Then
                    ' The sums are Integer and Visual Basic checks arithmetic overflow, so a total
                    ' beyond Integer.MaxValue throws OverflowException.
                    NormaleMail = NormaleMail + item.TotalDayEmails
                    SpamMails = SpamMails + item.SpamEmails
                    NormaleMailsize = NormaleMailsize + item.Totaldaysize
                    SpamMailsize = SpamMailsize + item.Spamsize
                End If
            Next
            ' offen is set to True every day and cleared only when that day closes a bucket. After
            ' the loop it is therefore True exactly when the last day was not a boundary.
            offen = True
            If Date1 = datumZwischen Then
                ' The row is labelled with Date1, the bucket's last day, and carries zeros when
                ' nothing was received in the bucket.
                If NormaleMail = 0 AndAlso SpamMails = 0 AndAlso NormaleMailsize = 0 AndAlso SpamMailsize = 0 Then
                    output.Add(New Statistikitem(Username, Date1, 0, 0, 0, 0))
                Else
                    output.Add(New Statistikitem(Username, Date1, NormaleMail, SpamMails, NormaleMailsize, SpamMailsize))
                End If

                NormaleMail = 0
                SpamMails = 0
                NormaleMailsize = 0
                SpamMailsize = 0
                offen = False

                datumZwischen = Date1.AddDays(7)
            End If
            Date1 = Date1.Date.AddDays(1)

        Loop

        ' Emits the trailing partial bucket, labelled with the latest date. For an empty
        ' collection both bounds are today, so the loop runs once without matches and yields one
        ' all-zero row for today.
        If offen Then
            output.Add(New Statistikitem(Username, Date2, NormaleMail, SpamMails, NormaleMailsize, SpamMailsize))
        End If

        Return output
    End Function

    ''' <summary>
    ''' Keeps the user's items from the given year, in any month.
    ''' </summary>
    Public Function GetAllMailsAsYear(ByVal Username As String, ByVal year As Integer) As StatistikItemcollection
        Dim output As New OutputStatistikitemcollection

        For Each item As Statistikitem In Me
            If item.User = Username Then
                If item.datum.Year = year Then
                    output.Add(item)
                End If
            End If
        Next

        Return output


    End Function

    ''' <summary>
    ''' Returns the earliest row date without its time of day; an empty collection gives today.
    ''' </summary>
    Public Function GetMinDate() As DateTime

        ' Dates are compared as one integer key, year×10000 + month×100 + day; month 3 day 5 adds
        ' 305, so keys order by year, then month, then day. The sentinel key exceeds that of any
        ' real date, so the first item always replaces it.
        Dim lngJahr As Integer = 9999
        Dim lngMonat As Integer = 99
        Dim lngTag As Integer = 99

        For zaehler As Integer = 0 To Me.Count - 1
            If Me(zaehler).datum.Year * 10000 + Me(zaehler).datum.Month * 100 + Me(zaehler).datum.Day < lngJahr * 10000 + lngMonat * 100 + lngTag Then
                lngJahr = Me(zaehler).datum.Year
                lngMonat = Me(zaehler).datum.Month
                lngTag = Me(zaehler).datum.Day
            End If
        Next

        ' Checked after the loop because with no items the sentinel month and day of 99 would make
        ' the Date constructor throw.
        If Me.Count = 0 Then
            Return Date.Now.Date
        End If

        ' The date is built from year, month and day, independent of the current culture.
        Return New Date(lngJahr, lngMonat, lngTag)

    End Function

    ''' <summary>
    ''' Mirror of GetMinDate for the latest day. The zero sentinel key is below the key of any real
    ''' date.
    ''' </summary>
    Public Function GetMaxDate() As DateTime

        Dim lngJahr As Integer = 0
        Dim lngMonat As Integer = 0
        Dim lngTag As Integer = 0

        For zaehler As Integer = 0 To Me.Count - 1
            If Me(zaehler).datum.Year * 10000 + Me(zaehler).datum.Month * 100 + Me(zaehler).datum.Day > lngJahr * 10000 + lngMonat * 100 + lngTag Then
                lngJahr = Me(zaehler).datum.Year
                lngMonat = Me(zaehler).datum.Month
                lngTag = Me(zaehler).datum.Day
            End If
        Next

        ' Without this check the zero sentinel would reach New Date(0, 0, 0), which throws.
        If Me.Count = 0 Then
            Return Date.Now.Date
        End If

        ' Same culture-independent construction as GetMinDate.
        Return New Date(lngJahr, lngMonat, lngTag)

    End Function


End Class


''' <summary>
''' Adds no members. The filter methods create this type so their results remain
''' StatistikItemcollection objects with every filter available, and their four totals start at
''' zero.
''' </summary>
Public Class OutputStatistikitemcollection
    Inherits StatistikItemcollection

    Public Sub New()
    End Sub


End Class
