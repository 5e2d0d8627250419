Option Strict On
Option Explicit On

Namespace ASP
<CompilerGlobalScope()>
Public Class uicomponents_alerts_ascx
    Inherits Global.UIComponents_Alerts

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/UIComponents/Alerts.ascx"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As uicomponents_alerts_ascx)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        If Me.PingInterval > 0 Then
            __w.Write("<script type=""text/javascript"">" & vbCrLf & "    setInterval(function () { $.get('")
            __w.Write(Me.ResolveUrl("~/IP/Counter.ashx"))
            __w.Write("', { Module: '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Me.CurrentModule))
            __w.Write("' }); }, ")
            __w.Write((Me.PingInterval * 60000).ToString(CultureInfo.InvariantCulture))
            __w.Write(");" & vbCrLf & "</script>")
        End If
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
