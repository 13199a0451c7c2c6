' Stand-in for the hospital application's sign-in, which is not part of this page's code. It takes
' a user code without password or user table, keeps it as Session("UserCode") and goes back to the
' page that asked; without a UserCode it shows a one-field form. Mapped at /Login.aspx in web.config.
Imports System.Web
Imports System.Web.SessionState

Public Class SignIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = context.Request("ReturnUrl")
        If context.Request("UserCode") <> "" Then
            context.Session("UserCode") = context.Request("UserCode")
            If returnUrl = "" Then returnUrl = "~/NS/IncidentPendingList.aspx"
            context.Response.Redirect(returnUrl, False)
        Else
            context.Response.ContentType = "text/html"
            context.Response.Write("<!DOCTYPE html><html><body><form method=""get"" action=""Login.aspx""><label>User code <input name=""UserCode"" /></label>" &
                "<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(returnUrl) & """ /><input type=""submit"" value=""Sign in"" /></form></body></html>")
        End If
    End Sub
End Class
