' STAND-IN for the program's sign-in service, which is not part of this project.
' Served at ~/Login.aspx (web.config): a form for user code, hospital code and counter that puts them in
' the session and returns to ReturnUrl. No password and no rights of its own: rights come from user_rights.
Public Class SignIn
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = If(context.Request("ReturnUrl"), "~/IP/PettyCash.aspx")
        If context.Request.HttpMethod = "POST" Then
            context.Session("UserCode") = context.Request.Form("UserCode")
            context.Session("HoCode") = context.Request.Form("HoCode")
            context.Session("IpCounter") = context.Request.Form("IpCounter")
            context.Response.Redirect(returnUrl, False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<html><body><h3>Sign in</h3><form method=""post"" action=""Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(returnUrl) & """>" &
            "User <input name=""UserCode"" /> Hospital <input name=""HoCode"" /> Counter <input name=""IpCounter"" /> " &
            "<input type=""submit"" value=""Sign in"" /></form></body></html>")
    End Sub

End Class
