''' <summary>
''' Lists whitelisted senders in a paged grid, built from cWhitelist.getWhitelist on the first
''' request and again whenever the grid changes page.
''' </summary>
Public Class newaccountwhite
    Inherits System.Web.UI.Page

    Protected WithEvents GVWhite As System.Web.UI.WebControls.GridView
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents txtName As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtMail As System.Web.UI.WebControls.TextBox
    Protected WithEvents btnInsert As System.Web.UI.WebControls.Button
    Protected WithEvents btnDelete As System.Web.UI.WebControls.Button
    Protected WithEvents lblError As System.Web.UI.WebControls.Label
    Protected WithEvents Infomessage As System.Web.UI.WebControls.Label
    Protected WithEvents MainMenu As System.Web.UI.WebControls.Menu
    Protected WithEvents LinkButton1 As System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton2 As System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton3 As System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton4 As System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton5 As System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton6 As System.Web.UI.WebControls.LinkButton

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Binds only on the first request. On postbacks the grid keeps its rows through view
        ' state, and paging rebinds explicitly.
        If Me.Page.IsPostBack = False Then
            FillGrid()
        End If

    End Sub

    ''' <summary>Binds the grid's current page with the whitelist.</summary>
    Private Sub FillGrid()
        Try

            Dim SWL As cWhitelist
            Dim rWL As WhitelistEntry
            Dim WL As List(Of WhitelistEntry)
            Dim TBL As New Data.DataTable
            Dim DS As New Data.DataSet
            Dim DR As Data.DataRow
            Dim DC As Data.DataColumn

            SWL = New cWhitelist

            ' Column order matters: the loop below fills index 0 with Name and index 1 with Email.
            DC = New Data.DataColumn("Name")
            TBL.Columns.Add(DC)
            DC = New Data.DataColumn("Email")
            TBL.Columns.Add(DC)

            ' Adds one row per entry, so an empty whitelist binds an empty grid.
            For Each rWL In SWL.getWhitelist
                DR = TBL.NewRow
                DR(0) = rWL.Name
                DR(1) = rWL.Email
                TBL.Rows.Add(DR)
            Next

            DS.Tables.Add(TBL)
            ' The table is rebuilt on every call and is not kept between requests.
            GVWhite.DataSource = DS.Tables(0)
            GVWhite.DataBind()

        Catch ex As Exception
            ' Any failure, including one from getWhitelist, appears as its message in lblError
            ' instead of ending the request, and the grid keeps its previous state.
            lblError.Text = ex.Message
        End Try
    End Sub

    Protected Sub GVWhite_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVWhite.Sorting

    End Sub


    Protected Sub btnInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInsert.Click

    End Sub

    Protected Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click

    End Sub

    Protected Sub GVWhite_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVWhite.PageIndexChanging

        ' PageIndex must be set before FillGrid because DataBind shows whichever page is current.
        ' For example, clicking page 2 gives NewPageIndex 1, since indexes start at 0.
        GVWhite.PageIndex = e.NewPageIndex
        FillGrid()
    End Sub
End Class
