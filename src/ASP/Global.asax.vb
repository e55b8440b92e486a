Namespace ASP

    '   The application class: the precompiled form of Global.asax
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
