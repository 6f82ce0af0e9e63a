' Stand-in for the hospital's sign-in service, which this code does not hold (served at ~/SignIn.ashx, the
' LoginPage setting). It signs in the user and hospital of its request, UserCode and HoCode, into the session
' and returns to ReturnUrl; asked without a UserCode, it shows a form for both.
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
        Dim returnUrl As String = context.Request("ReturnUrl")
        If String.IsNullOrEmpty(context.Request("UserCode")) Then
            context.Response.Write("<form method=""get"">User code <input name=""UserCode""/> Hospital code <input name=""HoCode""/>" &
                                   "<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(returnUrl) & """/>" &
                                   "<input type=""submit"" value=""Sign in""/></form>")
            Return
        End If
        context.Session("UserCode") = context.Request("UserCode")
        context.Session("HoCode") = context.Request("HoCode")
        context.Response.Redirect(If(String.IsNullOrEmpty(returnUrl), "~/", returnUrl))
    End Sub

End Class
