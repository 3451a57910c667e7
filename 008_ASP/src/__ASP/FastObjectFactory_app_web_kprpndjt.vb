' Shared factory methods, each returning a new instance of one page class typed as Object. The
' private constructor stops the factory itself from being instantiated.
Namespace __ASP
Friend Class FastObjectFactory_app_web_kprpndjt
    Private Sub New()
    End Sub

    'ASP.info_registrieren_aspx
    Public Shared Function Create_ASP_info_registrieren_aspx() As Object
        Return New ASP.info_registrieren_aspx()
    End Function

    'ASP.info_info_aspx
    Public Shared Function Create_ASP_info_info_aspx() As Object
        Return New ASP.info_info_aspx()
    End Function

End Class
End Namespace
