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
                ' The list holds only the saved address. Selecting it up front gives btnSave_Click
                ' a SelectedItem.
                ddlIP.Items.Add(n.IP)
                ddlIP.Items(0).Selected = True
                cbIP.Checked = n.UseAllIP

                Dim myhost As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(Dns.GetHostName())
                If myhost.AddressList.Length > 1 Then
                    'Es wurde mehr als eine IP gefunden - Also ComboBox aktivieren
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
        ' The text is converted to Integer at the call, so non-numeric input fails before
        ' checkport runs.
        checkport(txtPortPlugin.Text)
    End Sub

    Protected Sub btnPortAdmin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPortAdmin.Click
        checkport(txtPortAdmin.Text)
    End Sub

    Private Sub checkport(ByVal port As Integer)
        ' Both port fields must be filled and nonzero, whichever button was pressed.
        If txtPortAdmin.Text.Length = 0 OrElse txtPortAdmin.Text = 0 Then
            Exit Sub
        End If
        If txtPortPlugin.Text.Length = 0 OrElse txtPortPlugin.Text = 0 Then
            Exit Sub
        End If
        Dim myhost As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(Dns.GetHostName())
        Dim IPa As IPAddress = myhost.AddressList(0)
        Dim Server As Socket = Nothing

        Try
            ' If Bind succeeds, no other socket holds the port. The socket is closed in Finally so
            ' the check releases it. It is IPv4, so AddressList(0) must be an IPv4 address.
            Server = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            Dim ListenPoint As IPEndPoint = New IPEndPoint(IPa, port)
            If cbIP.Checked = True Then
                For Each lItem As ListItem In ddlIP.Items
                    Server.Bind(ListenPoint)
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
