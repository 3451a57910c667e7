' Binds the GVDNS grid on each page load to a newly built table with Domain, IP, MX and Priority
' columns; no rows are added, so the grid receives only the column layout.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Class SMTPOUT_DNSCache
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dsResults As New DataSet()
        Dim dtResults As New DataTable()
        Dim dcResults As DataColumn

        dcResults = New DataColumn("Domain")
        dtResults.Columns.Add(dcResults)

        dcResults = New DataColumn("IP")
        dtResults.Columns.Add(dcResults)

        dcResults = New DataColumn("MX")
        dtResults.Columns.Add(dcResults)

        dcResults = New DataColumn("Priority")
        dtResults.Columns.Add(dcResults)

        dsResults.Tables.Add(dtResults)

        ' Tables(0) is the table added just above, since the DataSet holds nothing else.
        Me.GVDNS.DataSource = dsResults.Tables(0)
        Me.GVDNS.DataBind()
    End Sub
End Class
