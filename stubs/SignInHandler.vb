' Stand-in for the larger program's sign-in, which is not part of this page. At ~/signin.axd it
' signs the given UserCode and HoCode into the session and returns to ReturnUrl; without a
' UserCode it shows a form that asks for them.
Imports System.Web
Imports System.Web.SessionState

Public Class SignInHandler
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = If(context.Request("ReturnUrl"), "")
        If String.IsNullOrEmpty(context.Request("UserCode")) Then
            context.Response.ContentType = "text/html"
            context.Response.Write("<form method=""post"">User code <input name=""UserCode"" /> Hospital code <input name=""HoCode"" />" &
                                   "<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(returnUrl) & """ /><input type=""submit"" value=""Sign in"" /></form>")
            Return
        End If
        context.Session("UserCode") = context.Request("UserCode")
        context.Session("HoCode") = context.Request("HoCode")
        context.Response.Redirect(If(returnUrl.StartsWith("/"), returnUrl, "~/"))
    End Sub

End Class
