' An admin page that lists the stored mail accounts and shows the message headers of the selected
' one in GVAdmin, twenty at a time. For each selection or paging step, FillGrid connects to the
' account's server and logs in, using POP3 or IMAP, each plain or over SSL, as Accounttyp decides.
' CreateTable then reads the current window into a DataTable, binds it, and closes the connection.
' Because the page object is new on every request, the client fields are set up again in each
' handler. Only the window bounds in Session("start") and Session("end") carry over between
' postbacks.
Imports System.Web.UI.WebControls
Imports System.Web.UI

Partial Public Class pop3admin
    Inherits System.Web.UI.Page

    Dim NumberofMails As Integer
    ''' <summary>
    ''' One client per protocol. The handlers copy host, port and credentials into whichever client
    ''' matches the account's Accounttyp.
    ''' </summary>
    Dim Account As pop3 = New pop3
    Dim UserAccount As cAccount = New cAccount
    Dim imapAccount As imap = New imap

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Runs only on the first request. This sets the window to 1–20 and fills the account list
        ' once rather than on every postback.
        If Not Page.IsPostBack Then

            Try

                ' The window bounds are inclusive message positions and move in steps of 20.
                Session.Add("start", 1)
                Session.Add("end", 20)

                Dim Benutzer As cAccount
                Benutzer = New cAccount
                Dim liste As AccountCollection
                liste = New AccountCollection

                liste = Benutzer.getAllAccounts

                Dim i As Integer
                For i = 0 To liste.Count - 1
                    ' Only the account name is stored in each item. Later lookups use this text
                    ' together with the item's position.
                    LBAccounts.Items.Add(New ListItem(liste.Item(i).Accountname))

                Next
            Catch ex As Exception
                lblerror.Text = ex.Message
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Looks up the selected account and points the matching client at it. It connects, plain or
    ''' SSL, and logs in, leaving the connection open for CreateTable. An account type other than
    ''' the four names does nothing.
    ''' </summary>
    Private Sub FillGrid()
        ' The position passed is 1-based, so the first list entry gives 1. The result is kept in
        ' the field because CreateTable chooses its branch from it.
        UserAccount = UserAccount.getAccount(LBAccounts.SelectedItem.Text, LBAccounts.SelectedIndex + 1)
        If UserAccount.Accounttyp = "POP3" Or UserAccount.Accounttyp = "SPOP3" Then
            Account.User = UserAccount.User
            Account.Passwort = UserAccount.Pass
            Account.port = UserAccount.Port
            Account.Server = UserAccount.Hostname

            Try

                If UserAccount.Accounttyp = "POP3" Then
                    Account.verbinden()
                ElseIf UserAccount.Accounttyp = "SPOP3" Then
                    ' The SSL flag is set before verbindenSSL is called.
                    Account.UseSSL = True
                    Account.verbindenSSL()
                End If

                ' A failed connection and a failed login get separate messages in lblerror.
                If Account.verbunden = True Then
                    If Not Account.anmelden Then
                        lblerror.Text = "Es ist ein Fehler beim Anmelden am Server aufgetreten."
                        ' Returning here does not stop the caller. Both handlers still run
                        ' CreateTable, which closes the client in its Finally block.
                        Exit Sub
                    End If
                Else
                    lblerror.Text = "Es konnte keine Verbindung zum Server hergestellt werden."
                    Exit Sub
                End If

            Catch ex As Exception
                lblerror.Text = ex.Message

            End Try
        ElseIf UserAccount.Accounttyp = "IMAP" Or UserAccount.Accounttyp = "SIMAP" Then
            imapAccount.User = UserAccount.User
            imapAccount.Pass = UserAccount.Pass
            imapAccount.Port = UserAccount.Port
            imapAccount.Server = UserAccount.Hostname

            Try

                If UserAccount.Accounttyp = "IMAP" Then
                    imapAccount.verbinden()
                ElseIf UserAccount.Accounttyp = "SIMAP" Then
                    imapAccount.usessl = True
                    imapAccount.verbindenSSL()
                End If

                If imapAccount.verbunden = True Then
                    If Not imapAccount.anmelden Then
                        lblerror.Text = "Es ist ein Fehler beim Anmelden am Server aufgetreten."
                        Exit Sub
                    End If
                Else
                    lblerror.Text = "Es konnte keine Verbindung zum Server hergestellt werden."
                    Exit Sub
                End If

            Catch ex As Exception
                lblerror.Text = ex.Message

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Builds an empty table with five string columns: Email, Absender, Betreff, Datum and Größe.
    ''' The connected client fills it with the headers from start to ende, and the result is bound
    ''' to GVAdmin along with the mailbox's total count.
    ''' </summary>
    Private Sub CreateTable(ByVal start As Integer, ByVal ende As Integer)

        Dim mails As Data.DataTable
        Dim column As Data.DataColumn
        mails = New Data.DataTable("Mails")


        column = New Data.DataColumn("Email", Type.GetType("System.String"))
        mails.Columns.Add(column)
        column = New Data.DataColumn("Absender", Type.GetType("System.String"))
        mails.Columns.Add(column)
        column = New Data.DataColumn("Betreff", Type.GetType("System.String"))
        mails.Columns.Add(column)
        column = New Data.DataColumn("Datum", Type.GetType("System.String"))
        mails.Columns.Add(column)
        column = New Data.DataColumn("Größe", Type.GetType("System.String"))
        mails.Columns.Add(column)

        If UserAccount.Accounttyp = "POP3" Or UserAccount.Accounttyp = "SPOP3" Then
            Try

                ' The reader fills the table it is given and returns it as the grid's data source.
                GVAdmin.DataSource = Account.ReadOutHeader(mails, start, ende)
                lblMails.Text = String.Format("In Ihrem Postfach befinden sich {0} Mails", Account.AnzahlMails)
                GVAdmin.DataBind()

            Catch ex As Exception
                lblerror.Text = ex.Message
                lblMails.Text = String.Empty
                GVAdmin.DataSource = Nothing
                GVAdmin.DataBind()
            Finally
                ' The connection opened in FillGrid is closed here whether reading succeeds or
                ' fails. A read error is shown in lblerror, and lblMails and the grid are
                ' cleared.
                Account.schließen()
            End Try
        ElseIf UserAccount.Accounttyp = "IMAP" Or UserAccount.Accounttyp = "SIMAP" Then
            Try

                GVAdmin.DataSource = imapAccount.abholen(mails, start, ende)
                lblMails.Text = String.Format("In Ihrem Postfach befinden sich {0} Mails", imapAccount.mails)
                GVAdmin.DataBind()

            Catch ex As Exception
                lblerror.Text = ex.Message
                lblMails.Text = String.Empty
                GVAdmin.DataSource = Nothing
                GVAdmin.DataBind()
            Finally
                ' As in the POP3 branch, the IMAP session ends whether or not reading succeeded.
                imapAccount.Quit()
            End Try
        Else

        End If

    End Sub

    ''' <summary>
    ''' Deletes the checked messages using a separate connection of its own. This does not depend on
    ''' FillGrid, and the UserAccount field is left untouched. Without a selected account nothing
    ''' happens.
    ''' </summary>
    Protected Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim selectedAccount As cAccount = New cAccount
        If LBAccounts.SelectedItem Is Nothing Then
            Exit Sub
        End If
        selectedAccount = UserAccount.getAccount(LBAccounts.SelectedItem.Text, LBAccounts.SelectedIndex + 1)

        If selectedAccount.Accounttyp = "POP3" Or selectedAccount.Accounttyp = "SPOP3" Then
            With Account
                .User = selectedAccount.User
                .Passwort = selectedAccount.Pass
                .port = selectedAccount.Port
                .Server = selectedAccount.Hostname

                Try

                    If selectedAccount.Accounttyp = "POP3" Then
                        .verbinden()
                    ElseIf selectedAccount.Accounttyp = "SPOP3" Then
                        .UseSSL = True
                        .verbindenSSL()
                    End If

                    ' This path checks only the login result, not verbunden.
                    If Not .anmelden() Then
                        lblerror.Text = "Es ist ein Fehler beim Anmelden am Server aufgetreten."
                        Exit Sub
                    End If

                    Dim I As Integer
                    ' Each row's checkbox is found in cell 0 and its message identifier is read as
                    ' text from cell 1.
                    For I = 0 To GVAdmin.Rows.Count - 1
                        If CType(GVAdmin.Rows(I).Cells(0).FindControl("Check"), CheckBox).Checked = True Then
                            .löschen(GVAdmin.Rows(I).Cells(1).Text)
                        End If
                    Next
                Catch ex As Exception
                    lblerror.Text = ex.Message
                Finally
                    ' The Finally block also runs after the Exit Sub above, so the POP3 connection
                    ' is closed even after a failed login.
                    .schließen()
                End Try

            End With
        ElseIf selectedAccount.Accounttyp = "IMAP" Or selectedAccount.Accounttyp = "SIMAP" Then
            With imapAccount
                .User = selectedAccount.User
                .Pass = selectedAccount.Pass
                .Port = selectedAccount.Port
                .Server = selectedAccount.Hostname

                Try

                    If selectedAccount.Accounttyp = "IMAP" Then
                        .verbinden()
                    ElseIf selectedAccount.Accounttyp = "SIMAP" Then
                        .usessl = True
                        .verbindenSSL()
                    End If

                    If Not .anmelden() Then
                        lblerror.Text = "Es ist ein Fehler beim Anmelden am Server aufgetreten."
                        Exit Sub
                    End If

                    Dim I As Integer
                    ' From the last row to the first: each delete expunges, which moves the later
                    ' mails' numbers down by one.
                    For I = GVAdmin.Rows.Count - 1 To 0 Step -1
                        If CType(GVAdmin.Rows(I).Cells(0).FindControl("Check"), CheckBox).Checked = True Then
                            ' CInt throws if cell 1 does not hold a number. The Catch shows the
                            ' message and Quit still runs.
                            .delete(CInt(GVAdmin.Rows(I).Cells(1).Text))
                        End If
                    Next
                Catch ex As Exception
                    lblerror.Text = ex.Message
                Finally
                    .Quit()
                End Try

            End With
        End If

    End Sub

    ''' <summary>
    ''' The Session window is kept when the account changes, so the new account opens at the same
    ''' range.
    ''' </summary>
    Protected Sub LBAccounts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBAccounts.SelectedIndexChanged
        FillGrid()
        CreateTable(CInt(Session("start")), CInt(Session("end")))
    End Sub

    Protected Sub LBVor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBVor.Click

        Try
            ' Moves the window forward by 20, so 1–20 becomes 21–40, and then reconnects and
            ' reloads.
            Session("start") = Session("start") + 20
            Session("end") = Session("end") + 20
            FillGrid()
            CreateTable(CInt(Session("start")), CInt(Session("end")))
        Catch ex As Exception
            lblerror.Text = ex.Message
        End Try

    End Sub

    Protected Sub LBBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBBack.Click

        Try
            ' The window moves back only while start is above 20. From 21–40 it returns to 1–20,
            ' while at 1–20 it stays put and the same range is reloaded.
            If CInt(Session("start")) > 20 Then
                Session("start") = Session("start") - 20
                Session("end") = Session("end") - 20
            End If
            FillGrid()
            CreateTable(CInt(Session("start")), CInt(Session("end")))
        Catch ex As Exception
            lblerror.Text = ex.Message
        End Try

    End Sub

    Protected Sub GVAdmin_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVAdmin.Sorting


    End Sub

    Protected Sub GVAdmin_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVAdmin.PageIndexChanging
        ' Only the grid's own page index changes here. The Session window is unchanged and no data
        ' is reloaded.
        GVAdmin.PageIndex = e.NewPageIndex
    End Sub

End Class
