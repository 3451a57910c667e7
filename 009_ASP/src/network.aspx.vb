Imports System.Net
Imports System.Net.Sockets
Imports System.Web.UI.WebControls

Partial Public Class network
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs only on the first request. On postbacks the controls keep their view state values,
        ' so loading does not overwrite user edits.
        If Me.Page.IsPostBack = False Then
            Try
                Dim n As New cFurtherSettings.Network
                n = n.getNetworkConfiguration()
                txtPortPlugin.Text = n.ConfigPort
                txtPortAdmin.Text = n.Remoteport
                ' The saved address is added first. Selecting it up front gives btnSave_Click
                ' a SelectedItem.
                ddlIP.Items.Add(n.IP)
                ddlIP.Items(0).Selected = True
                cbIP.Checked = n.UseAllIP

                Dim myhost As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(Dns.GetHostName())
                If myhost.AddressList.Length > 1 Then
                    'Es wurde mehr als eine IP gefunden - Also ComboBox aktivieren
                    For Each addr As IPAddress In myhost.AddressList
                        If ddlIP.Items.FindByText(addr.ToString()) Is Nothing Then ddlIP.Items.Add(addr.ToString())
                    Next
                    ddlIP.Enabled = True
                    cbIP.Enabled = True
                Else
                    ddlIP.Enabled = False
                    cbIP.Enabled = False
                End If
            Catch Ex As Exception
                lblError.Text = Ex.Message
            End Try
        End If
    End Sub

    Protected Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' A new object is filled entirely from the form, so every field is written on save.
        Dim n As New cFurtherSettings.Network
        n.ConfigPort = txtPortPlugin.Text
        n.Remoteport = txtPortAdmin.Text
        n.IP = ddlIP.SelectedItem.Text
        n.UseAllIP = cbIP.Checked
        Try
            n.save()
        Catch Ex As Exception
            lblError.Text = Ex.Message
        End Try
    End Sub

    Protected Sub btnPortPlugin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPortPlugin.Click
        ' The text is parsed to Integer at the call, so non-numeric input does not reach
        ' checkport.
        Dim port As Integer
        If Integer.TryParse(txtPortPlugin.Text, port) Then checkport(port)
    End Sub

    Protected Sub btnPortAdmin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPortAdmin.Click
        Dim port As Integer
        If Integer.TryParse(txtPortAdmin.Text, port) Then checkport(port)
    End Sub

    Private Sub checkport(ByVal port As Integer)
        ' Both port fields must hold a nonzero number, whichever button was pressed.
        If Not IsNumeric(txtPortAdmin.Text) OrElse txtPortAdmin.Text = 0 Then
            Exit Sub
        End If
        If Not IsNumeric(txtPortPlugin.Text) OrElse txtPortPlugin.Text = 0 Then
            Exit Sub
        End If
        Dim myhost As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(Dns.GetHostName())
        Dim IPa As IPAddress = myhost.AddressList(0)
        Dim Server As Socket = Nothing

        Try
            ' If Bind succeeds, no other socket holds the port. The socket is closed in Finally so
            ' the check releases it. It uses the address family of AddressList(0).
            Server = New Socket(IPa.AddressFamily, SocketType.Stream, ProtocolType.Tcp)
            Dim ListenPoint As IPEndPoint = New IPEndPoint(IPa, port)
            If cbIP.Checked = True Then
                For Each lItem As ListItem In ddlIP.Items
                    Dim ItemIP As IPAddress = IPAddress.Parse(lItem.Text)
                    Using ItemServer As New Socket(ItemIP.AddressFamily, SocketType.Stream, ProtocolType.Tcp)
                        ItemServer.Bind(New IPEndPoint(ItemIP, port))
                    End Using
                Next
                lblInfo.Text = String.Format("Der Port {0} steht für alle IP Adressen frei zur Verfügung!", port)
            Else
                Server.Bind(ListenPoint)
                lblInfo.Text = String.Format("Der Port {0} ist frei und kann verwendet werden!", port)
            End If
        Catch ex As SocketException
            lblError.Text = ex.Message
        Catch ex As Exception
            lblError.Text = ex.Message
        Finally
            Server.Close()
        End Try
    End Sub
End Class
