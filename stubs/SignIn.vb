'Stand-in for the sign-in service (not rebuilt here): asks for the user's details, puts them into the
'session under the names the IP pages read, and sends the browser back to the page asked for.
Public Class SignInStub
    Implements IHttpHandler, IRequiresSessionState

    Private Shared ReadOnly Fields() As String = {"UserCode", "UserName", "UserRealName", "Designation", "HoCode", "DoCode"}

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim message As String = ""
        If context.Request.HttpMethod = "POST" Then
            If Trim(context.Request.Form("UserCode")) = "" Then
                message = "<p class=""Error"">Enter a user code.</p>"
            Else
                For Each field As String In Fields
                    context.Session(field) = Trim(context.Request.Form(field))
                Next
                Dim returnUrl As String = context.Request.QueryString("ReturnUrl")
                context.Response.Redirect(If(returnUrl IsNot Nothing AndAlso returnUrl.StartsWith("/"), returnUrl, VirtualPathUtility.ToAbsolute("~/IP/Default.aspx")), False)
                Return
            End If
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html>" & vbLf & "<html><head><title>Sign in</title></head><body>" & vbLf & "<h1>Sign in</h1>" & message & vbLf & "<form method=""post"">" & vbLf)
        For Each field As String In Fields
            context.Response.Write("<p><label>" & field & " <input name=""" & field & """ /></label></p>" & vbLf)
        Next
        context.Response.Write("<p><input type=""submit"" value=""Sign in"" /></p>" & vbLf & "</form></body></html>")
    End Sub

End Class
