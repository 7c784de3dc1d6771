' Stand-in for the hospital system's sign-in, which is not part of this project.
' It asks for a user code, a hospital code and an outlet code, puts them into the session
' and returns to ReturnUrl. It checks no password.
Imports System.Web
Imports System.Web.SessionState

Public Class LoginPage
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim sReturnUrl As String = If(context.Request.QueryString("ReturnUrl"), "")
        If context.Request.HttpMethod = "POST" AndAlso context.Request.Form("UserCode") <> "" Then
            context.Session("UserCode") = context.Request.Form("UserCode")
            context.Session("HoCode") = context.Request.Form("HoCode")
            context.Session("OutletCode") = context.Request.Form("OutletCode")
            context.Response.Redirect(sReturnUrl, False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><h3>Sign in</h3>" &
            "<form method=""post"" action=""Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(sReturnUrl) & """>" &
            "<p><label>User code <input name=""UserCode"" /></label></p>" &
            "<p><label>Hospital code <input name=""HoCode"" value=""H01"" /></label></p>" &
            "<p><label>Outlet code <input name=""OutletCode"" value=""OU01"" /></label></p>" &
            "<p><input type=""submit"" value=""Sign in"" /></p></form></body></html>")
    End Sub

End Class
