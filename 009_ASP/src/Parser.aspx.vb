' Loads the parser settings into a check box list and three timeout text boxes on the first
' request, and writes them back when the save button is clicked. Items 0 to 11 of CBLFilter1 map
' to the same Parser properties in both methods, so reordering the list items would break both
' directions. Any exception's message is shown in lblError.
Partial Class Parser
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Filling only on the first request keeps postbacks from overwriting the user's choices
        ' before btnsave_Click reads them.
        If Not Me.Page.IsPostBack Then
            Try
                Dim par As New cFurtherSettings.Parser
                ' The loaded configuration replaces the freshly created instance.
                par = par.getParserConfiguration
                Me.CBLFilter1.Items(0).Selected = par.T0
                Me.CBLFilter1.Items(1).Selected = par.CC
                Me.CBLFilter1.Items(2).Selected = par.BCC
                Me.CBLFilter1.Items(3).Selected = par.XRcptTo
                Me.CBLFilter1.Items(4).Selected = par.XEnvelopeTo
                Me.CBLFilter1.Items(5).Selected = par.XRecipient
                Me.CBLFilter1.Items(6).Selected = par.XTo
                Me.CBLFilter1.Items(7).Selected = par.DeliveredTo
                Me.CBLFilter1.Items(8).Selected = par.EnvelopeTo
                Me.CBLFilter1.Items(9).Selected = par.XOriginalTo
                Me.CBLFilter1.Items(10).Selected = par.Received
                Me.CBLFilter1.Items(11).Selected = par.XLyris

                Me.txtpop3Timeout.Text = CStr(par.PopTimeout)
                Me.txtSMTPTimeout.Text = CStr(par.SMTPTimeout)
                Me.txtConnTimeout.Text = CStr(par.ConnectTimeout)
            Catch ex As Exception
                Me.lblError.Text = ex.Message
            End Try

        End If
    End Sub

    Protected Sub btnsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' A new Parser is filled entirely from the controls, so every saved value comes from the
        ' form.
        Dim par As New cFurtherSettings.Parser
        par.T0 = Me.CBLFilter1.Items(0).Selected
        par.CC = Me.CBLFilter1.Items(1).Selected
        par.BCC = Me.CBLFilter1.Items(2).Selected
        par.XRcptTo = Me.CBLFilter1.Items(3).Selected
        par.XEnvelopeTo = Me.CBLFilter1.Items(4).Selected
        par.XRecipient = Me.CBLFilter1.Items(5).Selected
        par.XTo = Me.CBLFilter1.Items(6).Selected
        par.DeliveredTo = Me.CBLFilter1.Items(7).Selected
        par.EnvelopeTo = Me.CBLFilter1.Items(8).Selected
        par.XOriginalTo = Me.CBLFilter1.Items(9).Selected
        par.Received = Me.CBLFilter1.Items(10).Selected
        par.XLyris = Me.CBLFilter1.Items(11).Selected

        ' CInt throws on text such as "abc" or an empty box, so the message goes to lblError and
        ' save is skipped.
        Try
            par.PopTimeout = CInt(Me.txtpop3Timeout.Text)
            par.SMTPTimeout = CInt(Me.txtSMTPTimeout.Text)
            par.ConnectTimeout = CInt(Me.txtConnTimeout.Text)

            par.save()
        Catch ex As Exception
            Me.lblError.Text = ex.Message
        End Try
    End Sub
End Class
