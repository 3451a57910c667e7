Imports System.Text.RegularExpressions

''' <summary>The mailbox, client and server pages (~/AdminTools/, ~/Serverlist.aspx) on the running
''' site, and the mailbox and computers-file classes they use.</summary>
<Collection("Site")>
Public Class AdminToolsTests

    Private Shared ReadOnly Computers As String = Site.ServiceFolder & "VisendoMCSComputers.XML"

    Private Shared Function Pick(ByVal account As String) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {{P & "LBAccounts", account}}
    End Function

    ' pop3admin.aspx over POP3 (alice): the first 20 headers; "vor" shows messages 21 to 40 (none
    ' here), "zurück" the first 20 again.
    <Fact>
    Public Sub MailboxListsAndPages()
        Dim browser As New Site
        browser.Open("/AdminTools/pop3admin.aspx")
        browser.Post(Pick("alice"), , P & "LBAccounts")
        Assert.Contains("1 Carol <carol@example.net> Lunch on Friday", browser.Text)
        Assert.Contains("In Ihrem Postfach befinden sich 3 Mails", browser.Text)
        browser.Post(Pick("alice"), , P & "LBVor")
        Assert.Contains("Sie haben keine neuen Emails", browser.Text)
        browser.Post(Pick("alice"), , P & "LBBack")
        Assert.Contains("3 Prize Office <win@lottery.example> You have won", browser.Text)
    End Sub

    ' pop3admin.aspx Delete Mail over POP3 (alice) and IMAP (bob): the two ticked mails, and only
    ' those, are deleted on the mail server. The test delivers them itself.
    <Theory>
    <InlineData("alice")>
    <InlineData("bob")>
    Public Sub TickedMailsAreDeleted(ByVal account As String)
        For Each n As Integer In {1, 2}
            File.WriteAllText(Path.Combine(Site.Root, "run", "mail", account, "new", "180000000" & n & ".test.localhost"), "From: t@example.net" & vbLf & "Subject: Delete me " & n & vbLf & vbLf & "bye" & vbLf)
        Next
        Dim browser As New Site
        browser.Open("/AdminTools/pop3admin.aspx")
        browser.Post(Pick(account), , P & "LBAccounts")
        Assert.Contains("In Ihrem Postfach befinden sich 5 Mails", browser.Text)
        Dim fields As Dictionary(Of String, String) = Pick(account)
        fields(Check(browser, "Check", "Delete me 1")) = "on"
        fields(Check(browser, "Check", "Delete me 2")) = "on"
        browser.Post(fields, , P & "btnDelete")
        browser.Post(Pick(account), , P & "LBVor")
        browser.Post(Pick(account), , P & "LBBack")
        Assert.Contains("In Ihrem Postfach befinden sich 3 Mails", browser.Text)
        Assert.DoesNotContain("Delete me", browser.Text)
    End Sub

    ' connection.aspx "POP3/IMAP Test": every account logs in to the mail server (alice over POP3,
    ' bob over IMAP) and the transcript is added to the text box.
    <Fact>
    Public Sub MailboxTestOfAllAccounts()
        Dim browser As New Site
        browser.Open("/AdminTools/connection.aspx")
        browser.Post(Nothing, P & "btnPOPTest")
        Assert.Contains("---------------POP3----------------- Verbinde zu localhost,Konto: alice +OK Dovecot (Debian) ready. USER: alice +OK PASS: ******** +OK Logged in. STAT +OK 3 ", browser.Text)
        Assert.Contains("Verbinde zu localhost,Konto: bob", browser.Text)
        Assert.Contains("* 3 EXISTS", browser.Text)
        Assert.Contains("a003 OK Logout completed", browser.Text)
        Assert.Contains("Test beendet", browser.Text)
    End Sub

    ' With alice on SPOP3 and bob on SIMAP (implicit TLS, the mail server's certificate checked
    ' strictly): pop3admin lists bob's mails and connection.aspx's test logs alice in.
    <Fact>
    Public Sub SecureAccountsAreReadAndTested()
        Dim settings As String = Site.ServiceFolder & "VisendoMCS.xml"
        Dim saved As String = File.ReadAllText(settings)
        Try
            Dim secure As String = Regex.Replace(saved, "<servertype>POP3</servertype>(\s*)<port>\d+", "<servertype>SPOP3</servertype>$1<port>" & MailPort("pop3s"))
            File.WriteAllText(settings, Regex.Replace(secure, "<servertype>IMAP</servertype>(\s*)<port>\d+", "<servertype>SIMAP</servertype>$1<port>" & MailPort("imaps")))
            Dim browser As New Site
            browser.Open("/AdminTools/pop3admin.aspx")
            browser.Post(Pick("bob"), , P & "LBAccounts")
            Assert.Contains(" Cheap pills", browser.Text)
            Assert.Contains("In Ihrem Postfach befinden sich 3 Mails", browser.Text)
            browser.Open("/AdminTools/connection.aspx")
            browser.Post(Nothing, P & "btnPOPTest")
            Assert.Contains("Verbinde zu localhost,Konto: alice +OK Dovecot (Debian) ready. USER: alice +OK PASS: ******** +OK Logged in. STAT +OK 3 ", browser.Text)
        Finally
            File.WriteAllText(settings, saved)
        End Try
    End Sub

    ' Serverlist.aspx pages through the clients (5 a page), adds one and edits it; clients.aspx
    ' lists it and deletes it when ticked.
    <Fact>
    Public Sub ClientIsAddedEditedListedAndDeleted()
        Dim before As Byte() = File.ReadAllBytes(Computers)
        Try
            Dim browser As New Site
            browser.Open("/Serverlist.aspx")
            browser.Post(Nothing, , P & "GVClients", "Page$2")
            Assert.Contains("Datum ws06 2024-11-30 1 2 Seite 2 von 2 // 6 Clients", browser.Text)
            browser.Post(New Dictionary(Of String, String) From {{P & "txtClient", "ws09"}, {P & "txtdate", "2024-05-06"}}, P & "btnAddClient")
            Assert.Contains("ws06 2024-11-30 ws09 2024-05-06 1 2 Seite 2 von 2 // 7 Clients", browser.Text)
            browser.Post(New Dictionary(Of String, String) From {{Check(browser, "Checkclient", "ws09"), "on"}}, P & "btnEditClient")
            Assert.Equal("2024-05-06", browser.Value("txtdate"))
            browser.Post(New Dictionary(Of String, String) From {{P & "txtClient", "ws10"}, {P & "txtdate", "2024-06-07"}}, , P & "lbSaveClients")
            Assert.Contains("ws06 2024-11-30 ws10 2024-06-07", browser.Text)
            browser.Open("/AdminTools/clients.aspx")
            Assert.Contains("ws10 2024-06-07 Seite 1 von 1 // 7 Clients", browser.Text)
            browser.Post(New Dictionary(Of String, String) From {{Check(browser, "Checkclient", "ws10"), "on"}}, P & "btnDelete")
            Assert.Contains("6 Clients", browser.Text)
            Assert.DoesNotContain("ws10", File.ReadAllText(Computers))
        Finally
            File.WriteAllBytes(Computers, before)
        End Try
    End Sub

    ' The name of the check box in the grid row that shows text.
    Private Shared Function Check(ByVal browser As Site, ByVal id As String, ByVal text As String) As String
        Return Regex.Match(browser.Html, "name=""([^""]*" & id & ")""(?:(?!</tr>).)*" & text, RegexOptions.Singleline).Groups(1).Value
    End Function

    ' Serverlist.aspx: a server is added, made active, edited (after a cancelled edit) and deleted;
    ' the active one can be neither edited nor deleted. "use" writes the active flag and then, as
    ' written, fails on the tree's selected node, which is Nothing on this page.
    <Fact>
    Public Sub ServerIsAddedUsedEditedAndDeleted()
        Dim before As Byte() = File.ReadAllBytes(Computers)
        Try
            Dim browser As New Site
            browser.Open("/Serverlist.aspx")
            browser.Post(New Dictionary(Of String, String) From {{P & "txtName", "backup"}, {P & "txtPort", "9999"}}, P & "btnAddServer")
            Assert.Contains(" backup 9999 Seite 1 von 1 // 2 Server", browser.Text)
            Dim page As String = browser.Html
            browser.Post(New Dictionary(Of String, String) From {{P & "GVServers$ctl03$checkserver", "on"}}, P & "btnUseServer")
            Assert.Contains("Config - backup", browser.Text)
            Assert.Contains("<Computers name=""backup"" port=""9999"" active=""True"" />", File.ReadAllText(Computers))
            browser.Html = page
            browser.Post(New Dictionary(Of String, String) From {{P & "GVServers$ctl02$checkserver", "on"}}, P & "btnUseServer")
            Assert.Contains("<Computers name=""backup"" port=""9999"" active=""False"" />", File.ReadAllText(Computers))

            browser.Open("/Serverlist.aspx")
            browser.Post(New Dictionary(Of String, String) From {{P & "GVServers$ctl02$checkserver", "on"}}, P & "btnEditServer")
            Assert.Contains("gerade aktiv und kann deshalb nicht bearbeitet werden", browser.Text)
            browser.Post(New Dictionary(Of String, String) From {{P & "GVServers$ctl03$checkserver", "on"}}, P & "btnEditServer")
            Assert.Equal("backup", browser.Value("txtName"))
            browser.Post(Nothing, , P & "LBCancel")
            Assert.Equal("", browser.Value("txtName"))
            Assert.DoesNotContain("speichern", browser.Text)
            browser.Post(New Dictionary(Of String, String) From {{P & "GVServers$ctl03$checkserver", "on"}}, P & "btnEditServer")
            browser.Post(New Dictionary(Of String, String) From {{P & "txtName", "backup2"}, {P & "txtPort", "9998"}}, , P & "lbSaveServer")
            Assert.Contains(" backup2 9998 ", browser.Text)
            browser.Post(New Dictionary(Of String, String) From {{P & "GVServers$ctl02$checkserver", "on"}}, P & "btnDeleteServer")
            Assert.Contains("gerade aktiv und kann deshalb nicht gelöscht werden", browser.Text)
            browser.Post(New Dictionary(Of String, String) From {{P & "GVServers$ctl03$checkserver", "on"}}, P & "btnDeleteServer")
            Assert.Contains("Seite 1 von 1 // 1 Server", browser.Text)
            Assert.DoesNotContain("backup", File.ReadAllText(Computers))
        Finally
            File.WriteAllBytes(Computers, before)
        End Try
    End Sub

    ' cServer on a computers file of its own: a new server is not active until set active (name
    ' compared without case); deleting the active server leaves none active.
    <Fact>
    Public Sub ServerAddActivateDelete()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(dir)
        Globals.Serverpath = dir
        Globals.CreateComputersXML()
        Dim servers As New cServer
        servers.saveServer("alpha", 1001)
        servers.saveServer("beta", 1002)
        Assert.Equal("", servers.ActiveServer)
        servers.setActiveServer("BETA", 1002)
        Assert.Equal("beta", servers.ActiveServer)
        Assert.Equal(1002, servers.activeserverport)
        servers.DeleteServer("beta", 1002)
        Assert.Equal("", servers.ActiveServer)
        Assert.Equal(0, servers.activeserverport)
        Assert.Contains("<Computers name=""alpha"" port=""1001"" active=""False"" />", File.ReadAllText(dir & "VisendoMCSComputers.XML"))
        Directory.Delete(dir, True)
    End Sub

    ' cClient: a client is an element of its name under Clients holding its date as yyyy-MM-dd;
    ' removeClient takes it out again. Two servers are listed first, ahead of Clients.
    <Fact>
    Public Sub ClientAddRemove()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(dir)
        Globals.Serverpath = dir
        Globals.CreateComputersXML()
        Dim servers As New cServer
        servers.saveServer("alpha", 1001)
        servers.saveServer("beta", 1002)
        Dim clients As New cClient
        clients.saveClient("ws1", New Date(2024, 2, 29))
        clients.saveClient("ws2", New Date(2024, 3, 1))
        clients.removeClient("ws1")
        Assert.EndsWith("<Clients><ws2><Request>2024-03-01</Request></ws2></Clients><ActiveServer/></VMCS>", Regex.Replace(File.ReadAllText(dir & "VisendoMCSComputers.XML"), "\s", ""))
        Directory.Delete(dir, True)
    End Sub

    ' The POP3 client against the mail server: the login reads the number of mails; a wrong
    ' password fails the login.
    <Fact>
    Public Sub Pop3ClientLogsIn()
        Dim alice As New pop3 With {.Server = "localhost", .port = MailPort("pop3"), .User = "alice", .Passwort = "alice"}
        Assert.True(alice.verbinden())
        Assert.True(alice.anmelden())
        Assert.Equal(3, alice.AnzahlMails)
        alice.schließen()
        Dim wrong As New pop3 With {.Server = "localhost", .port = MailPort("pop3"), .User = "alice", .Passwort = "wrong"}
        wrong.verbinden()
        Assert.False(wrong.anmelden())
    End Sub

    ' The IMAP client: the mail count from the SELECT reply and the headers of each mail.
    <Fact>
    Public Sub ImapClientReadsHeaders()
        Dim bob As New imap With {.Server = "localhost", .Port = MailPort("imap"), .User = "bob", .Pass = "bob"}
        bob.verbinden()
        Assert.True(bob.anmelden())
        Dim table As New DataTable
        For Each column As String In {"Email", "Absender", "Betreff", "Datum", "Größe"}
            table.Columns.Add(column)
        Next
        Dim mails As DataSet = bob.abholen(table, 1, 20)
        Assert.Equal(3, bob.mails)
        Assert.Equal(" Cheap pills", mails.Tables(0).Rows(2)("Betreff"))
        Assert.Equal("206Bytes", mails.Tables(0).Rows(2)("Größe"))
        bob.Quit()

        ' Not connected yet, abholen connects and logs in itself, over SSL when usessl is set.
        Dim secure As New imap With {.Server = "localhost", .Port = MailPort("imaps"), .User = "bob", .Pass = "bob", .usessl = True}
        Assert.Equal(3, secure.abholen(table.Clone(), 1, 20).Tables(0).Rows.Count)
        secure.Quit()
    End Sub
End Class
