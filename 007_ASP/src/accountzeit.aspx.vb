' Code-behind for a page that edits the timing settings of one account. On the first request, the
' page loads the account named in the query string, looked up together with Session("Index"), and
' copies its values into the form. Three change handlers switch which inputs are enabled or
' visible. The save handler loads the same account again, overwrites its fields from the form and
' saves it. Any exception during loading or saving is shown in lblError instead of propagating.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class newaccountzeit
    Inherits System.Web.UI.Page

    Protected WithEvents CBIntervall As Global.System.Web.UI.WebControls.RadioButtonList
    Protected WithEvents txtConnectAt As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtMins As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtIntervallBegin As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtIntervallEnd As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents RBLTime As Global.System.Web.UI.WebControls.RadioButtonList
    Protected WithEvents CBTage As Global.System.Web.UI.WebControls.CheckBoxList
    Protected WithEvents lblMonat As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ddlMonat As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents CBEmpfang As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents txtsize As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtZeit1 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtZeit2 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtmailnumber As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents btnSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Infomessage As Global.System.Web.UI.WebControls.Label
    Protected WithEvents MainMenu As Global.System.Web.UI.WebControls.Menu

    ''' <summary>
    ''' The form is filled only on the first request, so on postbacks the values the user typed are
    ''' kept rather than reset to the stored ones.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            Try
                With MainMenu.Items

                    ' Every menu link carries the same name query value, so switching tabs stays
                    ' on the same account.
                    .Add(New System.Web.UI.WebControls.MenuItem("Allgemein", "", "", "~/Konto/Accountconfig.aspx?name=" & Request.QueryString("name")))
                    .Add(New System.Web.UI.WebControls.MenuItem("Zeitplanung", "", "", "~/Konto/accountzeit.aspx?name=" & Request.QueryString("name")))
                    .Add(New System.Web.UI.WebControls.MenuItem("Filter", "", "", "~/Konto/accountfilter.aspx?name=" & Request.QueryString("name")))
                    .Add(New System.Web.UI.WebControls.MenuItem("Whitelist", "", "", "~/Konto/Whitelist.aspx?name=" & Request.QueryString("name")))
                    .Add(New System.Web.UI.WebControls.MenuItem("Blacklist", "", "", "~/Konto/blacklist.aspx?name=" & Request.QueryString("name")))
                    .Add(New System.Web.UI.WebControls.MenuItem("RSS", "", "", "~/Konto/accountrss.aspx?name=" & Request.QueryString("name")))

                End With
                ' Item 1 is the Zeitplanung entry, which marks this page as the current tab.
                MainMenu.Items(1).Selected = True
                Dim account As New cAccount()
                ' CInt on a missing Session("Index") yields 0, so a lost session still performs a
                ' lookup instead of failing here.
                account = account.getAccount(Request.QueryString("name"), CInt(Session("Index")))
                If account.Intervall = True Then
                    CBIntervall.SelectedIndex = 1
                Else
                    CBIntervall.SelectedIndex = 0
                End If

                ' Start fills both the single connect time and the interval begin; which of the
                ' two is meaningful depends on the Intervall mode chosen just above.
                txtConnectAt.Text = account.Start
                txtMins.Text = CStr(account.Checktime)
                txtIntervallBegin.Text = account.Start
                txtIntervallEnd.Text = account.Stopp
                ' Enabling follows the mode: index 0 (fixed time) disables the three interval
                ' fields, while index 1 disables only txtConnectAt. This mirrors
                ' CheckBoxList1_SelectedIndexChanged.
                If CBIntervall.SelectedIndex = 0 Then
                    txtMins.Enabled = False
                    txtIntervallBegin.Enabled = False
                    txtIntervallEnd.Enabled = False
                Else
                    txtConnectAt.Enabled = False
                End If


                ' Daily takes precedence over weekly; if neither flag is set, the monthly option
                ' (index 2) is selected.
                If account.Schedule_daily = True Then
                    RBLTime.SelectedIndex = 0
                ElseIf account.Schedule_weekly = True Then
                    RBLTime.SelectedIndex = 1
                Else
                    RBLTime.SelectedIndex = 2
                End If

                ' The stored Day is matched against each item's text, so at most the items whose
                ' text equals that single value become selected.
                For Each item As ListItem In CBTage.Items
                    If item.Text = account.Day Then
                        item.Selected = True
                    End If
                Next

                ' The item is looked up by its text equal to the stored number, for example 5
                ' finds the item whose text is "5". When no item matches, the dropdown keeps its
                ' default selection.
                Dim monthItem As ListItem = ddlMonat.Items.FindByText(CStr(account.DayOfMonth))
                If monthItem IsNot Nothing Then
                    ddlMonat.ClearSelection()
                    monthItem.Selected = True
                End If

                CBEmpfang.Checked = account.Mailsize
                txtsize.Text = CStr(account.Maxmailsize)
                txtZeit1.Text = account.Mailstart
                txtZeit2.Text = account.Mailstop
                txtmailnumber.Text = account.maxmailnumber.ToString

                ' The size and time-window fields are usable only while the mail size option is
                ' checked, matching CBEmpfang_CheckedChanged.
                If CBEmpfang.Checked = False Then
                    txtsize.Enabled = False
                    txtZeit1.Enabled = False
                    txtZeit2.Enabled = False
                End If
            Catch ex As Exception
                lblError.Text = ex.Message
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Index 1 is interval mode, and any other index is treated as fixed-time mode.
    ''' </summary>
    Protected Sub CheckBoxList1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBIntervall.SelectedIndexChanged
        If CBIntervall.SelectedIndex = 1 Then
            txtMins.Enabled = True
            txtIntervallBegin.Enabled = True
            txtIntervallEnd.Enabled = True
            txtConnectAt.Enabled = False
        Else
            txtMins.Enabled = False
            txtIntervallBegin.Enabled = False
            txtIntervallEnd.Enabled = False
            txtConnectAt.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Daily hides both day pickers, weekly shows the weekday list, and monthly shows the month
    ''' dropdown. An index outside 0 to 2 leaves visibility unchanged.
    ''' </summary>
    Protected Sub RBLTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBLTime.SelectedIndexChanged
        Select Case RBLTime.SelectedIndex
            Case 0
                lblMonat.Visible = False
                ddlMonat.Visible = False
                CBTage.Visible = False
            Case 1
                lblMonat.Visible = False
                ddlMonat.Visible = False
                CBTage.Visible = True
            Case 2
                lblMonat.Visible = True
                ddlMonat.Visible = True
                CBTage.Visible = False
        End Select

    End Sub

    ''' <summary>
    ''' Keeps the three mail-limit fields enabled exactly when the checkbox is checked.
    ''' </summary>
    Protected Sub CBEmpfang_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBEmpfang.CheckedChanged
        If CBEmpfang.Checked = False Then
            txtsize.Enabled = False
            txtZeit1.Enabled = False
            txtZeit2.Enabled = False
        Else
            txtsize.Enabled = True
            txtZeit1.Enabled = True
            txtZeit2.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' The account is reloaded rather than built from scratch, so any fields this form does not
    ''' touch keep their stored values when it is saved.
    ''' </summary>
    Protected Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim account As New cAccount
            account = account.getAccount(Request.QueryString("name"), CInt(Session("Index")))

            If CBIntervall.SelectedIndex = 1 Then
                account.Intervall = True
            Else
                account.Intervall = False
            End If

            ' Start first takes the connect time and is replaced by the interval begin in interval
            ' mode, so the field that was disabled in the current mode never decides Start.
            account.Start = txtConnectAt.Text
            ' Checktime is parsed in both modes. Non-numeric text makes CInt throw, the catch
            ' shows the message, and nothing is saved.
            account.Checktime = CInt(txtMins.Text)
            If account.Intervall Then account.Start = txtIntervallBegin.Text
            account.Stopp = txtIntervallEnd.Text

            ' All three flags are cleared first, so exactly one ends up true. Any index other than
            ' 0 or 1, including -1, counts as monthly.
            account.Schedule_daily = False
            account.Schedule_weekly = False
            account.Schedule_monthly = False
            If RBLTime.SelectedIndex = 0 Then
                account.Schedule_daily = True
            ElseIf RBLTime.SelectedIndex = 1 Then
                account.Schedule_weekly = True
            Else
                account.Schedule_monthly = True
            End If

            ' If several days are checked, the last checked item in list order overwrites the
            ' earlier ones. If none is checked, the previous Day stays unchanged.
            For Each item As ListItem In CBTage.Items
                If item.Selected = True Then
                    account.Day = item.Text
                End If
            Next

            ' ddlMonat lists the month names Januar to Dezember; item n stands for n.
            account.DayOfMonth = ddlMonat.SelectedIndex + 1
            account.Mailsize = CBEmpfang.Checked
            ' Both numeric fields are parsed even when disabled, so invalid text in either one
            ' aborts the save through the catch.
            account.Maxmailsize = CInt(txtsize.Text)
            account.Mailstart = txtZeit1.Text
            account.Mailstop = txtZeit2.Text
            account.maxmailnumber = CInt(txtmailnumber.Text)

            ' The account passes itself to save, and save is reached only if every conversion
            ' above succeeded.
            account.save(account)
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub
End Class
