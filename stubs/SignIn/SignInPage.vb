' Stand-in for the hospital program's sign-in page, which is not part of this repo. It asks for
' a user name, keeps it in the session under the key that GenFunction.CheckSession reads, and
' sends the browser back to ReturnUrl. It checks no password.
Imports System.Web

Public Class SignInPage
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim userName As String = Trim(context.Request.Form("UserName"))
        If userName <> "" Then
            context.Session("UserName") = userName
            context.Response.Redirect(context.Request.QueryString("ReturnUrl"), False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<html><head><title>Sign in</title></head><body><form method=""post"">" &
            IIf(context.Request.HttpMethod = "POST", "<p>Enter a user name.</p>", "") &
            "User name: <input name=""UserName"" /> <input type=""submit"" value=""Sign in"" /></form></body></html>")
    End Sub
End Class
