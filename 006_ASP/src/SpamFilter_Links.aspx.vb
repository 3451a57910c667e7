' Fills the page's checkboxes and text boxes with the stored link-filter settings on the first
' request, and shows the error message in a label if loading fails.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class SpamFilter_Links
    Inherits System.Web.UI.Page

    '''<summary>
    ''' Page_Load method
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs only on the first request, so a postback does not overwrite values the user has
        ' edited with the stored ones.
        If Page.IsPostBack = False Then
            Try
                Dim objLinksfilter As New cPlugin.PluginConfiguration.Linksfilter
                ' The object from New is replaced by the one getLinksfilterConfiguration returns.
                objLinksfilter = objLinksfilter.getLinksfilterConfiguration
                cbSearchHTMLWeblinks.Checked = objLinksfilter.CheckWebLinks
                cbSearchHTMLEmaillinks.Checked = objLinksfilter.CheckEmailLinks
                cbSearchHTMLPics.Checked = objLinksfilter.CheckImageLinks
                cbObjectTags.Checked = objLinksfilter.CheckObjectLinks
                txtLinksAmount.Text = CStr(objLinksfilter.WebLinks)
                txtLinksAmount2.Text = CStr(objLinksfilter.EmailLinks)
                txtMailAmount3.Text = CStr(objLinksfilter.ImageLinks)
                txtProbability.Text = CStr(objLinksfilter.Agressivity)
            Catch ex As Exception
                ' Controls filled before the failing line keep their new values.
                lblError.Text = ex.Message
            End Try
        End If
    End Sub  'Page_Load

End Class
