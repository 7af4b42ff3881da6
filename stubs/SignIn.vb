' Stand-in for the hospital program's sign-in page (not a real sign-in service): it takes a user, store
' and hospital code, checks them against the schema's tables, sets the session the page reads and
' returns to the page that sent the user here.
Imports System.Web
Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.Core

Public Class SignIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim request As HttpRequest = context.Request
        Dim returnUrl As String = If(request("ReturnUrl"), "")
        If Not returnUrl.StartsWith("/") OrElse returnUrl.StartsWith("//") Then returnUrl = VirtualPathUtility.ToAbsolute("~/PharmacyStore/IndentPreparation2.aspx")
        Dim message As String = ""
        If request.HttpMethod = "POST" Then
            If Db.Query("SELECT 1 FROM users u, store s WHERE u.us_code = @p0 AND s.st_code = @p1 AND s.ho_code = @p2",
                        request.Form("user"), request.Form("store"), request.Form("hospital")).Rows.Count > 0 Then
                context.Session("UserCode") = request.Form("user")
                context.Session("StoreCounter") = request.Form("store")
                context.Session("HoCode") = request.Form("hospital")
                context.Response.Redirect(returnUrl, False)
                Return
            End If
            message = "<p style='color: red;'>Unknown user, store or hospital.</p>"
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title><link rel='icon' href='data:,' /></head><body><h3>Sign in</h3>" & message &
            "<form method='post' action='?ReturnUrl=" & HttpUtility.UrlEncode(returnUrl) & "'>" &
            "<p>User <input name='user' id='user' /></p><p>Store <input name='store' id='store' /></p>" &
            "<p>Hospital <input name='hospital' id='hospital' /></p><p><input type='submit' id='signin' value='Sign in' /></p></form></body></html>")
    End Sub

End Class
