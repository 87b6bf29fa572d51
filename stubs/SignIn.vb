' Stand-in for the hospital's sign-in, which is not part of this project. Served at the sign-in
' address (SignInUrl in Web.config) inside the same application, so that it shares the session:
' it takes a hospital code, puts it in Session("HoCode") and sends the browser back to ReturnUrl.
Imports System.Web

Public Class SignIn
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = context.Request("ReturnUrl")
        If String.IsNullOrEmpty(returnUrl) Then returnUrl = "~/Physiotherapy/PhysiotherapyRequests.aspx"
        Dim hoCode As String = If(context.Request("HoCode"), "").Trim()
        If hoCode.Length > 0 Then
            context.Session("HoCode") = hoCode
            context.Response.Redirect(returnUrl, False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""get"">" &
            "<label>Hospital code <input name=""HoCode"" /></label>" &
            "<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(returnUrl) & """ />" &
            "<input type=""submit"" value=""Sign in"" /></form></body></html>")
    End Sub
End Class
