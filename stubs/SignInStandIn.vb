' STAND-IN for the product's sign-in, which is not rebuilt. It asks for a user code, a hospital code
' and an outlet code, puts them in the session under the names that the laundry page reads, and
' opens the shell. It checks nothing else.
Imports System.Web
Imports System.Web.SessionState

Public Class SignInStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        If context.Request.HttpMethod = "POST" Then
            context.Session("UserCode") = context.Request.Form("UserCode")
            context.Session("HoCode") = context.Request.Form("HoCode")
            context.Session("OutletCode") = context.Request.Form("OutletCode")
            context.Response.Redirect("Shell.aspx", False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title><link rel=""shortcut icon"" href=""Img/favicon.ico"" /></head><body>" &
            "<h3>Sign in (stand-in)</h3><form method=""post"" action=""SignIn.aspx"">" &
            "<p><label>User code <input name=""UserCode"" /></label></p>" &
            "<p><label>Hospital code <input name=""HoCode"" /></label></p>" &
            "<p><label>Outlet code <input name=""OutletCode"" /></label></p>" &
            "<p><input type=""submit"" value=""Sign in"" /></p></form></body></html>")
    End Sub

End Class
