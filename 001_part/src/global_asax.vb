Namespace ASP
    ''' <summary>
    ''' The application class that the designer files name in their ApplicationInstance property.
    ''' </summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
