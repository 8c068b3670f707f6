' Stand-in for the hospital system's sign-in page, which is not part of this module: it checks no password and
' signs in whoever the request names. Web.config serves it at ~/Login.aspx, where GenFunction.CheckSession sends visitors.
Imports System.Web.SessionState

Public Class SignInStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim request As HttpRequest = context.Request
        If String.IsNullOrEmpty(request("UserCode")) Then
            context.Response.ContentType = "text/html"
            context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body><form method=""post"">" &
                "<p>User code <input name=""UserCode"" /></p><p>User name <input name=""UserName"" /></p>" &
                "<p>Hospital code <input name=""HoCode"" /></p><p>Outlet code <input name=""OutletCode"" /></p>" &
                "<p><input type=""submit"" value=""Sign in"" /></p></form></body></html>")
            Return
        End If
        context.Session("UserCode") = request("UserCode")
        context.Session("UserName") = request("UserName")
        context.Session("HoCode") = request("HoCode")
        context.Session("OutletCode") = request("OutletCode")
        context.Response.Redirect("~/LabResult/LabResultHome.aspx", False)
    End Sub
End Class
