''' <summary>The statistics page (~/Statistik.aspx) and the interval filters it draws from.</summary>
Public Class StatistikTests

    ' The filters of the page's intervals (heute, diese Woche, diesen Monat, dieses Jahr, gesamt)
    ' on a small set of days: today, another month of this year, and today a year ago.
    <Fact>
    Public Sub IntervalFiltersPickTheirDays()
        Dim today As Date = Date.Now.Date
        Dim otherMonth As Integer = If(today.Month = 1, 2, 1)
        Dim days As New StatistikItemcollection
        days.Add(New Statistikitem("alice", today, 1, 0, 0, 0))
        days.Add(New Statistikitem("alice", New Date(today.Year, otherMonth, 1), 10, 0, 0, 0))
        days.Add(New Statistikitem("alice", today.AddYears(-1), 100, 0, 0, 0))
        days.Add(New Statistikitem("bob", today, 1000, 0, 0, 0))

        Dim sum = Function(items As StatistikItemcollection) items.Sum(Function(i) i.TotalDayEmails)
        Assert.Equal(1, sum(days.GetMailToday("alice")))
        Assert.Equal(1, sum(days.GetMailPerWeek("alice")))
        Assert.Equal(1, sum(days.GetMailPerMonth("alice")))
        Assert.Equal(1, sum(days.GetMailPerYear("alice", today.Month)))
        Assert.Equal(10, sum(days.GetMailPerYear("alice", otherMonth)))
        ' "gesamt" takes every row of the collection; the page's collection holds one user's rows.
        Assert.Equal(1111, sum(days.GetAllMails("alice")))
    End Sub

    ' "gesamt" over 32 to 180 rows draws weeks: four days across a new year make one week that
    ' holds every day, the last one included, dated by its end.
    <Fact>
    Public Sub WeeksSumEveryDayAcrossTheYearEnd()
        Dim days As New StatistikItemcollection
        For Each day As Date In New Date() {New Date(2023, 12, 30), New Date(2023, 12, 31), New Date(2024, 1, 1), New Date(2024, 1, 2)}
            days.Add(New Statistikitem("alice", day, 10, 1, 0, 0))
        Next
        Dim week As Statistikitem = Assert.Single(days.GetAllMailsAsWeeks("alice"))
        Assert.Equal(40, week.TotalDayEmails)
        Assert.Equal(4, week.SpamEmails)
        Assert.Equal(New Date(2024, 1, 2), week.datum)
    End Sub

    ' A user's whole record from the seed file: the summary shows spam and normal mails, the
    ' history one pair (total, spam) per day.
    <Fact>
    Public Sub AllOfAUsersDaysShowTheSeedNumbers()
        Dim browser As New Site
        browser.Open("/Statistik.aspx")
        Assert.Contains(">alice</option>", browser.Html)
        browser.Post(New Dictionary(Of String, String) From {
                     {"ctl00$ContentPlaceHolder1$RBLtype", "0"}, {"ctl00$ContentPlaceHolder1$LBUser", "alice"},
                     {"ctl00$ContentPlaceHolder1$ddlIntervall", "gesamt"}, {"ctl00$ContentPlaceHolder1$ddlMode", "Spam- und Gesamtanzahl"}},
                     eventTarget:="ctl00$ContentPlaceHolder1$ddlIntervall")
        Assert.Contains("Spam Emails 30", browser.Text)
        Assert.Contains("Normale Emails 70", browser.Text)
        Assert.Contains("Spam- und Gesamtanzahl: Inbound", browser.Text)
        Assert.Contains("title=""40""", browser.Html)
        Assert.Contains("title=""15""", browser.Html)
    End Sub
End Class
