' Stand-in for the hospital's sign-in, which is not part of these files.
' GET /SignIn.ashx?UserCode=U1&DoCode=D1&HoCode=H1[&ReturnUrl=...] puts the three codes in the
' session and goes back to ReturnUrl; without UserCode it shows a small form.
Imports System.Web
Imports System.Web.SessionState

Public Class SignInStub
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim q = context.Request.QueryString
        Dim back = q("ReturnUrl")
        If String.IsNullOrEmpty(q("UserCode")) Then
            context.Response.ContentType = "text/html"
            context.Response.Write("<form method=""get"">UserCode <input name=""UserCode""> DoCode <input name=""DoCode""> HoCode <input name=""HoCode"">" &
                "<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(back) & """> <input type=""submit"" value=""Sign in""></form>")
            Return
        End If
        For Each key In {"UserCode", "DoCode", "HoCode"}
            context.Session(key) = q(key)
        Next
        If String.IsNullOrEmpty(back) Then
            context.Response.ContentType = "text/plain"
            context.Response.Write("signed in")
        Else
            context.Response.Redirect(back, False)
        End If
    End Sub
End Class
