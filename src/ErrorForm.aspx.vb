'   Shows the message that another page sends here (ErrorForm.aspx?Message=...)
Public Class ErrorForm
    Inherits System.Web.UI.Page

    Protected WithEvents lblMessage As Global.System.Web.UI.WebControls.Label

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblMessage.Text = Server.HtmlEncode(Request.QueryString("Message"))
    End Sub
End Class
