' Stand-in for the hospital's sign-in, which is not part of these files.
' A request that carries UserCode (with DoCode and HoCode) in its query string signs that user in:
' the three codes go into the session before the page runs. GET /SignIn.ashx, where the page sends
' a request with no signed-in user, shows a small form for them and goes back to ReturnUrl.
Imports System.Web
Imports System.Web.SessionState

Public Class SignInStub
    Implements IHttpHandler, IHttpModule, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub Init(application As HttpApplication) Implements IHttpModule.Init
        AddHandler application.PostAcquireRequestState, Sub() SignIn(HttpContext.Current)
    End Sub

    Public Sub Dispose() Implements IHttpModule.Dispose
    End Sub

    Private Shared Sub SignIn(context As HttpContext)
        Dim q = context.Request.QueryString
        If context.Session Is Nothing OrElse String.IsNullOrEmpty(q("UserCode")) Then Return
        For Each key In {"UserCode", "DoCode", "HoCode"}
            context.Session(key) = q(key)
        Next
    End Sub

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim q = context.Request.QueryString
        Dim back = q("ReturnUrl")
        If String.IsNullOrEmpty(q("UserCode")) Then
            context.Response.ContentType = "text/html"
            context.Response.Write("<form method=""get"">UserCode <input name=""UserCode""> DoCode <input name=""DoCode""> HoCode <input name=""HoCode"">" &
                "<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(back) & """> <input type=""submit"" value=""Sign in""></form>")
        ElseIf String.IsNullOrEmpty(back) Then
            context.Response.ContentType = "text/plain"
            context.Response.Write("signed in")
        Else
            context.Response.Redirect(back, False)
        End If
    End Sub
End Class
