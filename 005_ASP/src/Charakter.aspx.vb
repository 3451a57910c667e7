Imports System.Data.SqlClient
Partial Class SpamFilter_Charakter
    Inherits System.Web.UI.Page
End Class
