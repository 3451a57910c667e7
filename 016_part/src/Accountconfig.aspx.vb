Imports System.Web.UI.WebControls

Partial Class Einzelkonto
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Controls are filled only on the first request. On postbacks, view state keeps whatever the
    ''' user typed, so btnSave_Click and btnConnTest_Click read the edited values and not freshly
    ''' reloaded ones.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then


            Dim akt As cAccount

            Try
                Dim mac As Web.UI.WebControls.MenuItemCollection = MainMenu.Items


                mac.Add(New MenuItem("Allgemein", "", "", "~/Konto/Accountconfig.aspx?name=" & Request.QueryString("name")))
                mac.Add(New MenuItem("Zeitplanung", "", "", "~/Konto/accountzeit.aspx?name=" & Request.QueryString("name")))
                mac.Add(New MenuItem("Filter", "", "", "~/Konto/accountfilter.aspx?name=" & Request.QueryString("name")))
                mac.Add(New MenuItem("Whitelist", "", "", "~/Konto/Whitelist.aspx?name=" & Request.QueryString("name")))
                mac.Add(New MenuItem("Blacklist", "", "", "~/Konto/blacklist.aspx?name=" & Request.QueryString("name")))
                mac.Add(New MenuItem("RSS", "", "", "~/Konto/accountrss.aspx?name=" & Request.QueryString("name")))

                MainMenu.Items(0).Selected = True

                akt = New cAccount
                ' The account is looked up by the "name" query value together with
                ' Session("Index"). A missing query value makes ToString throw, which leaves the
                ' form empty and shows the message in lblError. A missing session entry converts
                ' to 0.
                akt = akt.getAccount(Request.QueryString("name").ToString, CType(Session("Index"), Integer))

                txtKto.Text = akt.Hostname

                ' The stored type string maps to a dropdown position: POP3→0, IMAP→1, SPOP3→2,
                ' SIMAP→3. Any other string leaves the dropdown on its default item. The same
                ' index order is used by the Select Case in btnConnTest_Click.
                If akt.Accounttyp = "POP3" Then
                    ddlServertype.SelectedIndex = 0
                Else

                    If akt.Accounttyp = "IMAP" Then
                        ddlServertype.SelectedIndex = 1
                    Else

                        If akt.Accounttyp = "SPOP3" Then
                            ddlServertype.SelectedIndex = 2
                        Else

                            If akt.Accounttyp = "SIMAP" Then
                                ddlServertype.SelectedIndex = 3
                            End If
                        End If
                    End If
                End If

                txtPort.Text = CStr(akt.Port)


                ' A SingleAccount value of True selects radio option 0, and False selects option
                ' 1. btnSave_Click applies the reverse of this mapping.
                If akt.SingleAccount Then
                    RBLKontenart.SelectedIndex = 0
                Else
                    RBLKontenart.SelectedIndex = 1

                End If

                txtUser.Text = akt.User
                txtPassword.Text = akt.Pass
                txtAddress.Text = akt.Address

                CBMailsbehalten.Checked = akt.Mails_behalten
                CBAnonym.Checked = akt.Allow_Anonym
                ' txtPath is only displayed. btnSave_Click does not read it back, so the stored
                ' Path keeps its value on save.
                txtPath.Text = akt.Path

            Catch ex As Exception
                lblError.Text = ex.Message

            End Try

        End If
    End Sub

    Protected Sub RBLKontenart_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBLKontenart.SelectedIndexChanged
        ' The anonymous-access checkbox is enabled only when option 1 is chosen, which
        ' btnSave_Click stores as SingleAccount = False.
        If RBLKontenart.SelectedIndex = 1 Then
            CBAnonym.Enabled = True
        Else
            CBAnonym.Enabled = False
        End If
    End Sub

    Protected Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim akt As cAccount

        Try
            akt = New cAccount
            ' The stored account is loaded again by the same name and session index, then
            ' overwritten field by field. Any property not assigned below, such as Path, therefore
            ' keeps its stored value.
            akt = akt.getAccount(Request.QueryString("name"), CType(Session("Index"), Integer))


            With akt
                .Hostname = txtKto.Text

                If RBLKontenart.SelectedIndex = 0 Then
                    .SingleAccount = True
                Else
                    .SingleAccount = False

                End If

                ' CType throws on empty or non-numeric port text such as "abc". The catch then
                ' shows the message and save is never reached.
                .Port = CType(txtPort.Text, Integer)
                ' The visible item text is stored here, not the index. Page_Load's string
                ' comparisons match only when the item texts are exactly "POP3", "IMAP", "SPOP3"
                ' or "SIMAP".
                .Accounttyp = ddlServertype.SelectedItem.Text
                .User = txtUser.Text
                .Pass = txtPassword.Text
                .Address = txtAddress.Text
                .Mails_behalten = CBMailsbehalten.Checked
                .Allow_Anonym = CBAnonym.Checked


                ' save receives the same instance it is called on.
                akt.save(akt)
            End With

        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' The test uses the unsaved values currently in the form, not the stored account. Both
    ''' protocol objects are created up front, but each case uses only one of them.
    ''' </summary>
    Protected Sub btnConnTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConnTest.Click
        Dim kontopop3 As New pop3
        Dim kontoimap As New imap

        Try
            ' Indexes 0 and 2 use the pop3 object, and 1 and 3 use the imap object. Indexes 2 and
            ' 3 call verbindenSSL instead of verbinden. Every case follows the same order:
            ' connect, check verbunden, then anmelden, check angemeldet.
            Select Case ddlServertype.SelectedIndex
                Case 0
                    '  Konto-Objekt füllen
                    With kontopop3
                        .User = txtUser.Text
                        .Passwort = txtPassword.Text
                        .Server = txtKto.Text
                        ' CInt rounds numeric text, so "110.6" becomes 111. Non-numeric text
                        ' throws and ends up in the catch at the end of the method.
                        .port = CInt(txtPort.Text)

                        '  Versuch, sich zu verbinden
                        .verbinden()
                        ' Login is attempted only after the connection succeeds. This lets the
                        ' status text tell a connection failure apart from a login failure.
                        If .verbunden = True Then

                            '  Versuch, sich anzumelden
                            .anmelden()
                            If .angemeldet = True Then

                                '  Rückmeldung
                                lblStatus.Text = "Der Verbindungstest war erfolgreich!"

                            Else
                                lblStatus.Text = "Fehler beim Anmelden am Server!"
                                ' Both failure messages set the label to dark red. The success
                                ' branch sets only the text.
                                lblStatus.ForeColor = Drawing.Color.DarkRed
                            End If

                        Else
                            lblStatus.Text = "Fehler beim Verbinden zum Server!"
                            lblStatus.ForeColor = Drawing.Color.DarkRed
                        End If
                    End With

                Case 1
                    '  Konto-Objekt füllen
                    With kontoimap
                        .User = txtUser.Text
                        .Pass = txtPassword.Text
                        .Server = txtKto.Text
                        ' Note the imap object's property names: it uses Pass and Port where pop3
                        ' uses Passwort and port.
                        .Port = CInt(txtPort.Text)

                        '  Versuch, sich zu verbinden
                        .verbinden()
                        If .verbunden = True Then

                            '  Versuch, sich anzumelden
                            .anmelden()
                            If .angemeldet = True Then

                                '  Rückmeldung
                                lblStatus.Text = "Der Verbindungstest war erfolgreich!"

                            Else
                                lblStatus.Text = "Fehler beim Anmelden am Server!"
                                lblStatus.ForeColor = Drawing.Color.DarkRed
                            End If

                        Else
                            lblStatus.Text = "Fehler beim Verbinden zum Server!"
                            lblStatus.ForeColor = Drawing.Color.DarkRed
                        End If
                    End With
                ' This is the same sequence as case 0, but it opens the connection through
                ' verbindenSSL.
                Case 2
                    '  Konto-Objekt füllen
                    With kontopop3
                        .User = txtUser.Text
                        .Passwort = txtPassword.Text
                        .Server = txtKto.Text
                        .port = CInt(txtPort.Text)

                        '  Versuch, sich zu verbinden
                        .verbindenSSL()
                        If .verbunden = True Then

                            '  Versuch, sich anzumelden
                            .anmelden()
                            If .angemeldet = True Then

                                '  Rückmeldung
                                lblStatus.Text = "Der Verbindungstest war erfolgreich!"

                            Else
                                lblStatus.Text = "Fehler beim Anmelden am Server!"
                                lblStatus.ForeColor = Drawing.Color.DarkRed
                            End If

                        Else
                            lblStatus.Text = "Fehler beim Verbinden zum Server!"
                            lblStatus.ForeColor = Drawing.Color.DarkRed
                        End If
                    End With
                ' This is the same sequence as case 1, but it connects through verbindenSSL.
                Case 3
                    '  Konto-Objekt füllen
                    With kontoimap
                        .User = txtUser.Text
                        .Pass = txtPassword.Text
                        .Server = txtKto.Text
                        .Port = CInt(txtPort.Text)

                        '  Versuch, sich zu verbinden
                        .verbindenSSL()
                        If .verbunden = True Then

                            '  Versuch, sich anzumelden
                            .anmelden()
                            If .angemeldet = True Then

                                '  Rückmeldung
                                lblStatus.Text = "Der Verbindungstest war erfolgreich!"

                            Else
                                lblStatus.Text = "Fehler beim Anmelden am Server!"
                                lblStatus.ForeColor = Drawing.Color.DarkRed
                            End If

                        Else
                            lblStatus.Text = "Fehler beim Verbinden zum Server!"
                            lblStatus.ForeColor = Drawing.Color.DarkRed
                        End If
                    End With

            End Select
        Catch ex As Exception
            ' Any exception, whether from a port conversion or thrown by the protocol objects, is
            ' shown in lblError. lblStatus keeps whatever text it had before.
            lblError.Text = ex.Message
        End Try
    End Sub
End Class
