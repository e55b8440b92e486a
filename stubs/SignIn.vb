'   Stand-in for the larger system's sign-in, which is not part of this code: no password is asked.
'   SignIn.aspx?UserCode=1 stores the code given (the empty string when none is given) in Session("UserCode") and goes to UserProfile.aspx.
Public Class SignIn
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Session("UserCode") = If(Request.QueryString("UserCode"), "")
        Response.Redirect("UserProfile.aspx")
    End Sub
End Class
