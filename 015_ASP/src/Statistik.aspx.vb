' Shows a per-user spam statistics page built from one XML report file on the server. On first
' load the report is created if missing, and the user list box is filled from the report's inbound
' or outbound section. LoadStatistik then fills two charts: a pie of spam versus other mail and a
' column series over time. Every control change (direction, user, interval, mode) rebuilds the
' charts. Which data is read depends on cStatistik.bound, which is set on the type itself before
' the charts are built.
Imports System.Xml
Imports System.io
Imports System.Web.UI.WebControls
Imports Visendo.WebControls

Public Class Statistik
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Bound to both Load and LoadComplete, so it runs twice per request. The report file check and
    ''' first-visit list fill happen before any chart work, because both ReadStatistikFromXML and
    ''' LoadStatistik open that file.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load, Me.LoadComplete



        Dim myfile As New FileInfo(Globals.getServerpath & "Reports\VisendoAntispamStatistic.xml")
        If (myfile.Exists = False) Then
            Call Globals.CreateStatistikXML()
        End If

        ' Only on the first request, the list is built from the inbound section and the first user
        ' is selected, matching the default direction. Any exception is shown in lblerror instead
        ' of failing the page.
        If Page.IsPostBack = False Then
            Try
                LBUser.Items.Clear()
                Call ReadStatistikFromXML()
                LBUser.SelectedIndex = 0
                ' Assigned through the type name, so the value is shared by every cStatistik
                ' rather than held by the instance created in LoadStatistik.
                cStatistik.bound = "inboundusers"
            Catch ex As Exception
                lblerror.Text = ex.Message
            End Try
        End If

        ' LoadStatistik makes both charts visible as its first step, so after one call in this
        ' request the second run of this handler skips it. Charts are only filled when neither is
        ' visible yet.
        If Chart.Visible = False And Chart2.Visible = False Then
            Call LoadStatistik()
        End If

    End Sub

    ''' <summary>
    ''' Switching direction rebuilds the user list from the matching XML section before bound is
    ''' changed and the first user is selected. The charts are then rebuilt for that user.
    ''' </summary>
    Protected Sub RBLtype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBLtype.SelectedIndexChanged
        LBUser.Items.Clear()
        Call ReadStatistikFromXML()

        If RBLtype.SelectedIndex = 0 Then
            cStatistik.bound = "inboundusers"
        Else
            cStatistik.bound = "outboundusers"
        End If
        LBUser.SelectedIndex = 0
        Call LoadStatistik()
    End Sub

#Region " Lade Statistik Listbox "

    ''' <summary>
    ''' Streams the report with XmlTextReader and keeps the name of the last depth-1 element in
    ''' node. Each depth-2 element name under the section chosen by RBLtype (index 0 is
    ''' "inboundusers", otherwise "outboundusers") becomes one list entry. For example, a depth-2
    ''' element named user1 under inboundusers adds "user1" only while inbound is selected.
    ''' </summary>
    Private Sub ReadStatistikFromXML()
        Dim reader As XmlReader

        Try
            reader = New XmlTextReader(Globals.getServerpath & "Reports\VisendoAntispamStatistic.xml")
            Dim node As String = ""
            With reader
                Do While .Read()
                    Select Case .NodeType
                        Case XmlNodeType.Element
                            Select Case .Depth
                                Case 1
                                    node = .Name
                                Case 2
                                    If RBLtype.SelectedIndex = 0 Then
                                        If node = "inboundusers" Then
                                            ' A Nothing value makes the ListItem return its text
                                            ' as Value, so the user name is both label and value.
                                            Dim li As New ListItem(.Name, Nothing, True)
                                            LBUser.Items.Add(li)
                                        End If
                                    Else
                                        If node = "outboundusers" Then
                                            Dim li As New ListItem(.Name, Nothing, True)
                                            LBUser.Items.Add(li)
                                        End If

                                    End If
                                Case Else
                            End Select
                    End Select
                Loop
            End With
            ' Read errors are shown in lblerror. Finally closes the reader, so the file handle is
            ' released on both paths.
            LBUser.DataBind()
        Catch ex As Exception
            lblerror.Text = ex.Message
        Finally
            reader.Close()
        End Try
    End Sub

#End Region

#Region " Statistik Online bearbeiten"
    Protected Sub LBUser_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBUser.SelectedIndexChanged
        Call LoadStatistik()
    End Sub

    Protected Sub ddlIntervall_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddlIntervall.SelectedIndexChanged
        Call LoadStatistik()
    End Sub

    Protected Sub ddlMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddlMode.SelectedIndexChanged
        Call LoadStatistik()
    End Sub


    ''' <summary>
    ''' Builds both charts for the selected user and interval. The first Select sums the chosen
    ''' period into one pie; the second adds one column per day, week, month or year to Chart2.
    ''' ddlMode index 0 uses mail counts; any other index uses sizes. Bars divide sizes by 1000, and
    ''' because VB "/" returns Double, 2500 becomes 2.5.
    ''' </summary>
    Private Sub LoadStatistik()
        Chart.Visible = True
        Chart2.Visible = True
        ' With no user selected, the charts stay visible but receive no items, and only a prompt
        ' is shown.
        If LBUser.SelectedIndex = -1 Then
            lblerror.Text = "Bitte wählen Sie einen User aus!"
            Exit Sub
        End If

        Dim sitcollection As StatistikItemcollection
        Dim sitem As Statistikitem

        lblerror.Text = ""
        Dim stat As New cStatistik
        stat.Filepath = Globals.getServerpath & "Reports\VisendoAntispamStatistic.xml"
        ' StatType is set to "bar" inside the Chart2 block before GetItems runs, so GetItems sees
        ' "bar".
        stat.StatType = "pie"
        stat.User = LBUser.SelectedItem.Text

        With Chart
            .ID = "CodeChart1"
            .Type = WebChart.ChartType.Line
            .Title = ddlMode.SelectedItem.Text
            .Format = WebChart.ChartFormat.Image_Javascript
        End With

        With Chart2
            stat.StatType = "bar"
            .ID = "CodeChart2"
            .Type = WebChart.ChartType.Column
            .Title = ddlMode.SelectedItem.Text & ": " & RBLtype.SelectedItem.Text
            .Format = WebChart.ChartFormat.Image_Javascript
            .LabelPrimary = "Emails gesamt"
            .LabelAlternate = "Spam Emails"
        End With

        sitcollection = stat.GetItems

        sitem = New Statistikitem

        Try
            With sitcollection
                ' Intervals by index: 0 today, 1 week, 2 month, 3 the year's months 1 to 12, 4 all
                ' recorded days. Any other index leaves both charts empty. Sums are Integer, so
                ' totals beyond Integer.MaxValue raise an OverflowException, which the Catch shows
                ' in lblerror.
                Select Case ddlIntervall.SelectedIndex
                    Case 0
                        Dim Normal_Email As Integer = 0
                        Dim Spam_Email As Integer = 0
                        For Each sitem In .GetMailToday(LBUser.SelectedItem.Text)
                            If ddlMode.SelectedIndex = 0 Then
                                Normal_Email += sitem.TotalDayEmails
                                Spam_Email += sitem.SpamEmails
                            Else
                                Normal_Email += sitem.Totaldaysize
                                Spam_Email += sitem.Spamsize
                            End If
                        Next
                        ' The pie gets the spam part and the remainder. For example, totals of 120
                        ' with 30 spam give slices of 30 and 90.
                        Call AddItemAsPie(Normal_Email - Spam_Email, Spam_Email, sitem)
                    Case 1
                        Dim Normal_Email As Integer = 0
                        Dim Spam_Email As Integer = 0
                        For Each sitem In .GetMailPerWeek(LBUser.SelectedItem.Text)
                            If ddlMode.SelectedIndex = 0 Then
                                Normal_Email += sitem.TotalDayEmails
                                Spam_Email += sitem.SpamEmails
                            Else
                                Normal_Email += sitem.Totaldaysize
                                Spam_Email += sitem.Spamsize
                            End If
                        Next
                        Call AddItemAsPie(Normal_Email - Spam_Email, Spam_Email, sitem)
                    Case 2
                        Dim Normal_Email As Integer = 0
                        Dim Spam_Email As Integer = 0
                        For Each sitem In .GetMailPerMonth(LBUser.SelectedItem.Text)
                            If ddlMode.SelectedIndex = 0 Then
                                Normal_Email += sitem.TotalDayEmails
                                Spam_Email += sitem.SpamEmails
                            Else
                                Normal_Email += sitem.Totaldaysize
                                Spam_Email += sitem.Spamsize
                            End If
                        Next
                        Call AddItemAsPie(Normal_Email - Spam_Email, Spam_Email, sitem)
                    Case 3
                        Dim Normal_Email As Integer = 0
                        Dim Spam_Email As Integer = 0
                        ' Months are summed one by one over GetMailPerYear, so the pie covers all
                        ' twelve months of the year.
                        For z As Integer = 1 To 12
                            For Each sitem In .GetMailPerYear(LBUser.SelectedItem.Text, z)
                                If ddlMode.SelectedIndex = 0 Then
                                    Normal_Email += sitem.TotalDayEmails
                                    Spam_Email += sitem.SpamEmails
                                Else
                                    Normal_Email += sitem.Totaldaysize
                                    Spam_Email += sitem.Spamsize
                                End If
                            Next
                        Next
                        Call AddItemAsPie(Normal_Email - Spam_Email, Spam_Email, sitem)
                    Case 4


                        Dim Normal_Email As Integer = 0
                        Dim Spam_Email As Integer = 0
                        For Each sitem In .GetAllMails(LBUser.SelectedItem.Text)
                            If ddlMode.SelectedIndex = 0 Then
                                Normal_Email += sitem.TotalDayEmails
                                Spam_Email += sitem.SpamEmails
                            Else
                                Normal_Email += sitem.Totaldaysize
                                Spam_Email += sitem.Spamsize
                            End If
                        Next
                        Call AddItemAsPie(Normal_Email - Spam_Email, Spam_Email, sitem)
                    Case Else
                        Exit Sub
                End Select

                Select Case ddlIntervall.SelectedIndex
                    Case 0
                        For Each sitem In .GetMailToday(LBUser.SelectedItem.Text)
                            Call AddItemAsBar(sitem)
                        Next

                    Case 1
                        For Each sitem In .GetMailPerWeek(LBUser.SelectedItem.Text)
                            Call AddItemAsBar(sitem)
                        Next

                    Case 2
                        For Each sitem In .GetMailPerMonth(LBUser.SelectedItem.Text)
                            Call AddItemAsBar(sitem)
                        Next

                    ' Exactly twelve columns are produced. A month with no items gets a zero
                    ' Statistikitem, so later months keep their position on the axis.
                    Case 3
                        For i As Integer = 1 To 12
                            Dim Normal_Email As Integer = 0
                            Dim Spam_Email As Integer = 0
                            ' GetMailPerYear is called again in the Else branch, so the collection
                            ' is read twice for each non-empty month.
                            If .GetMailPerYear(LBUser.SelectedItem.Text, i).Count = 0 Then
                                Call AddItemAsBar(New Statistikitem(LBUser.SelectedItem.Text, Date.Now.Date, 0, 0, 0, 0))
                            Else
                                For Each sitem In .GetMailPerYear(LBUser.SelectedItem.Text, i)
                                    If ddlMode.SelectedIndex = 0 Then
                                        Normal_Email += sitem.TotalDayEmails
                                        Spam_Email += sitem.SpamEmails
                                    Else
                                        Normal_Email += sitem.Totaldaysize
                                        Spam_Email += sitem.Spamsize
                                    End If
                                Next


                                If ddlMode.SelectedIndex = 0 Then
                                    Chart2.WebChartItems.Add(New WebChartItem(Normal_Email, Spam_Email))
                                Else
                                    Chart2.WebChartItems.Add(New WebChartItem(Normal_Email / 1000, Spam_Email / 1000))
                                End If

                            End If
                        Next

                    Case 4
                        ' The number of recorded days picks the grouping: up to 31 gives one
                        ' column per day, 32 to 180 gives one per week from GetAllMailsAsWeeks,
                        ' and more than 180 gives one per calendar year.
                        Dim Anzahl_Tage As Integer = .GetAllMails(LBUser.SelectedItem.Text).Count
                        If Anzahl_Tage >= 0 And Anzahl_Tage <= 31 Then
                            For Each sitem In .GetAllMails(LBUser.SelectedItem.Text)
                                Call AddItemAsBar(sitem)
                            Next
                        ElseIf Anzahl_Tage >= 32 And Anzahl_Tage <= 180 Then
                            For Each sitem In .GetAllMailsAsWeeks(LBUser.SelectedItem.Text)
                                If ddlMode.SelectedIndex = 0 Then
                                    Chart2.WebChartItems.Add(New WebChartItem(sitem.TotalDayEmails, sitem.SpamEmails))
                                Else
                                    Chart2.WebChartItems.Add(New WebChartItem(sitem.Totaldaysize / 1000, sitem.Spamsize / 1000))
                                End If
                            Next
                        ElseIf Anzahl_Tage > 180 Then
                            Dim Normal_Email As Integer = 0
                            Dim Spam_Email As Integer = 0
                            ' The year span is inclusive. For example, a maximum year two greater
                            ' than the minimum gives anzjahr 2 and columns for three years,
                            ' starting at GetMinDate's year.
                            Dim anzjahr As Integer = .GetMaxDate().Year - .GetMinDate().Year
                            Dim Jahr As Integer = .GetMinDate().Year
                            For i As Integer = 0 To anzjahr
                                ' Totals restart for each year so every column holds only that
                                ' year's sums. Jahr advances after summing so the next pass reads
                                ' the following year.
                                Normal_Email = 0
                                Spam_Email = 0
                                For Each sitem In .GetAllMailsAsYear(LBUser.SelectedItem.Text, Jahr)
                                    If ddlMode.SelectedIndex = 0 Then
                                        Normal_Email += sitem.TotalDayEmails
                                        Spam_Email += sitem.SpamEmails
                                    Else
                                        Normal_Email += sitem.Totaldaysize
                                        Spam_Email += sitem.Spamsize
                                    End If
                                Next
                                Jahr += 1
                                If ddlMode.SelectedIndex = 0 Then
                                    Chart2.WebChartItems.Add(New WebChartItem(Normal_Email, Spam_Email))
                                Else
                                    Chart2.WebChartItems.Add(New WebChartItem(Normal_Email / 1000, Spam_Email / 1000))
                                End If

                            Next
                        End If

                End Select
            End With

        Catch ex As Exception
            lblerror.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Adds one column pair to Chart2: total and spam counts, or both sizes divided by 1000 in size
    ''' mode.
    ''' </summary>
    Private Sub AddItemAsBar(ByVal item As Statistikitem)
        With item
            If ddlMode.SelectedIndex = 0 Then
                Chart2.WebChartItems.Add(New WebChartItem(.TotalDayEmails, .SpamEmails))
            Else
                Chart2.WebChartItems.Add(New WebChartItem(.Totaldaysize / 1000, .Spamsize / 1000))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Adds two labelled slices to the pie, spam first and then normal mail, using the values
    ''' already summed by LoadStatistik.
    ''' </summary>
    Private Sub AddItemAsPie(ByVal Email As Integer, ByVal spam As Integer, ByVal item As Statistikitem)
        If ddlMode.SelectedIndex = 0 Then
            Chart.WebChartItems.Add(New WebChartItem("Spam Emails", spam, True))
            Chart.WebChartItems.Add(New WebChartItem("Normale Emails", Email, True))
        Else
            Chart.WebChartItems.Add(New WebChartItem("Spam Emails", spam, True))
            Chart.WebChartItems.Add(New WebChartItem("Normale Emails", Email, True))
        End If
    End Sub
#End Region

End Class
