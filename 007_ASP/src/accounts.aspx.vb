' Shows every account in a grid with a running number, its name and whether it is a single or
' collective account, and lets the user create new ones. Page_Load rebuilds and binds the table on
' every request, postbacks included, so the later event handlers find the grid already filled.
' Creating an account depends on the information object reporting available clients and on the
' name being unused, then redirects to the configuration page. Choosing edit on a row also leaves
' for that page instead of editing in place.
Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class newaccount
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents GVKonten As System.Web.UI.WebControls.GridView
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents txtName As System.Web.UI.WebControls.TextBox
    Protected WithEvents btnNew As System.Web.UI.WebControls.Button
    Protected WithEvents lblerror As System.Web.UI.WebControls.Label

    Protected Shadows ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected Shadows ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        Try
            ' The table is built fresh each time from getAllAccounts.
            Dim tabKonten As System.Data.DataTable = New DataTable()
            Dim dataSetKonten As System.Data.DataSet = New DataSet()
            ' This instance is used for the collection call and then reused as the loop variable
            ' below.
            Dim cAccountInstance As New cAccount()
            Dim AccountCol As AccountCollection = cAccountInstance.getAllAccounts()


            Dim intI As Integer = 1
            Dim dataColumn1 As System.Data.DataColumn = New System.Data.DataColumn("Nr")
            tabKonten.Columns.Add(dataColumn1)

            dataColumn1 = New DataColumn("Kontenname")
            tabKonten.Columns.Add(dataColumn1)

            dataColumn1 = New DataColumn("Kontenart")
            tabKonten.Columns.Add(dataColumn1)


            Dim neueZeile As System.Data.DataRow
            For Each cAccountInstance In AccountCol
                neueZeile = tabKonten.NewRow()
                ' Nr is a 1-based position in collection order, not an identifier: the third
                ' account listed gets 3.
                neueZeile(0) = intI
                neueZeile(1) = cAccountInstance.Accountname
                ' SingleAccount True shows "Einzelkonto" and False shows "Sammelkonto".
                If cAccountInstance.SingleAccount Then
                    neueZeile(2) = "Einzelkonto"
                Else
                    neueZeile(2) = "Sammelkonto"
                End If
                intI = intI + 1
                tabKonten.Rows.Add(neueZeile)
            Next

            dataSetKonten.Tables.Add(tabKonten)

            GVKonten.DataSource = dataSetKonten.Tables(0)

            GVKonten.DataBind()

        Catch ex As Exception
            lblerror.Text = ex.Message
        End Try
    End Sub


    Protected Sub GVKonten_RowEditing(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewEditEventArgs) Handles GVKonten.RowEditing
        ' The text of cell 1 goes into the session under "Index" and the text of cell 2 becomes
        ' the name parameter. The redirect leaves the page, so the grid never shows its edit row.
        Session("Index") = Me.GVKonten.Rows(e.NewEditIndex).Cells(1).Text
        Response.Redirect("~/Konto/Accountconfig.aspx?name=" & Me.GVKonten.Rows(e.NewEditIndex).Cells(2).Text)
    End Sub


    Protected Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Try

            'Ab hier nur noch ausführen, wenn neuer Client erstell werden kann.
            Dim cInfo As New VisendoAntiSpamInfo()
            cInfo = cInfo.Getinformation()

            ' When Clients is zero or less, nothing is created and no message is set.
            If cInfo.Clients > 0 Then
                ' The check prevents a second account with the same name.
                If cAccount.Exists(txtName.Text) = False Then
                    Dim cAccountInstance As New cAccount()
                    cAccountInstance.createAccount(txtName.Text)
                    Response.Redirect("~/Konto/Accountconfig.aspx?name=" & txtName.Text)
                Else
                    lblerror.Text = "Der angegebene Kontenname existiert bereits. Bitte wählen Sie einen anderen Namen!"
                End If
            End If

        Catch ex As Exception
            lblerror.Text = ex.Message
        End Try

    End Sub

    Protected Sub GVKonten_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVKonten.Sorting

    End Sub

    Protected Sub GVKonten_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVKonten.PageIndexChanging
        ' The DataSource set by Page_Load on this request is what gets rebound here for the new
        ' page.
        GVKonten.PageIndex = e.NewPageIndex
        GVKonten.DataBind()
    End Sub
End Class
