Namespace ASP

    '   The application class: the precompiled form of Global.asax
    Public Class global_asax
        Inherits System.Web.HttpApplication

        '   A new session has nobody signed in
        Protected Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
            Session("UserCode") = ""
        End Sub
    End Class
End Namespace
