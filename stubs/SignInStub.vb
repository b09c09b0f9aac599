' STAND-IN for the hospital system's sign-in, which is not part of this page and is not rebuilt here.
' It asks for no password: it sets the four session values that the real sign-in sets (HoCode, UserCode,
' UserName, DoCode) for the person who signs in and sends them back to the page they asked for.
' Mapped at ~/Login.aspx in web.config; GenFunction.CheckSession sends requests without a session here.

Public Class SignInStub
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = context.Request("ReturnUrl")
        If String.IsNullOrEmpty(returnUrl) Then
            returnUrl = "/EMR/ComplaintExam.aspx"
        End If
        If context.Request.HttpMethod = "POST" AndAlso context.Request.Form("UserCode") <> "" Then
            For Each key As String In New String() {"HoCode", "UserCode", "UserName", "DoCode"}
                context.Session(key) = context.Request.Form(key)
            Next
            context.Response.Redirect(returnUrl, False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post"">" &
            "<p>Sign-in stand-in: no password is checked.</p>" &
            "<label>Hospital code <input name=""HoCode"" value=""1""></label><br>" &
            "<label>User code <input name=""UserCode""></label><br>" &
            "<label>User name <input name=""UserName""></label><br>" &
            "<label>Doctor code <input name=""DoCode""></label><br>" &
            "<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(returnUrl) & """>" &
            "<button type=""submit"">Sign in</button></form></body></html>")
    End Sub
End Class
