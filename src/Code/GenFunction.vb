''' <summary>
''' Page helpers. CheckSession treats a missing or empty UserCode as signed out: it redirects to the
''' SignInUrl setting with the raw URL as ReturnUrl and ends the response. RunScript registers a
''' script block under a time-based key, optionally wrapped in a jQuery ready handler. AddToLogFile
''' appends a timestamped entry to a per-day file under LogFolder, or ~/App_Data/Logs, creating the
''' folder first. The entry holds the message, any exception's type, message and stack trace, and
''' any non-empty extra texts.
''' </summary>
Public Class GenFunction

    'Sends a request without a signed-in user to the sign-in page, with the page asked for as the return address
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If Len(context.Session("UserCode")) <= 0 Then
            context.Response.Redirect(VirtualPathUtility.ToAbsolute(ConfigurationManager.AppSettings("SignInUrl")) & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
        End If
    End Sub

    Public Sub RunScript(control As Control, Script As String, Optional addScriptTag As Boolean = False)
        If addScriptTag Then Script = "$(document).ready(function() {   " & Script & "});"
        ScriptManager.RegisterClientScriptBlock(control.Page, control.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    Public Sub AddToLogFile(message As String, ex As Exception, text1 As String, text2 As String)
        Dim folder As String = HttpContext.Current.Server.MapPath(If(ConfigurationManager.AppSettings("LogFolder"), "~/App_Data/Logs"))
        Dim entry As New StringBuilder
        entry.AppendLine(DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message)
        If ex IsNot Nothing Then entry.AppendLine(ex.GetType().FullName & ": " & ex.Message & vbCrLf & ex.StackTrace)
        If text1 <> "" Then entry.AppendLine(text1)
        If text2 <> "" Then entry.AppendLine(text2)
        Directory.CreateDirectory(folder)
        File.AppendAllText(Path.Combine(folder, DateTime.Today.ToString("yyyyMMdd") & ".log"), entry.ToString())
    End Sub

End Class
