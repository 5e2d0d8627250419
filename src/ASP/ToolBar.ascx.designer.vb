Option Strict On
Option Explicit On

Namespace ASP
<CompilerGlobalScope()>
Public Class uicomponents_toolbar_ascx
    Inherits Global.UIComponents_ToolBar

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/UIComponents/ToolBar.ascx"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As uicomponents_toolbar_ascx)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        __w.Write("<div id=""")
        __w.Write(Me.ClientID)
        __w.Write(""" class=""ToolBar")
        __w.Write(If(Me.Autohide, " AutoHide", ""))
        __w.Write(""">" & vbCrLf)
        For Each button As ToolBarButton In Me.ToolButtonList
            __w.Write("    <a class=""ToolButton"" id=""")
            __w.Write(HttpUtility.HtmlAttributeEncode(button.ButtonId))
            __w.Write(""" href=""")
            __w.Write(HttpUtility.HtmlAttributeEncode(button.ButtonUrl))
            __w.Write(""" title=""")
            __w.Write(HttpUtility.HtmlAttributeEncode(button.ButtonTooltip))
            __w.Write(""">")
            If Me.ShowCaption Then
                __w.Write(HttpUtility.HtmlEncode(button.ButtonCaption))
            End If
            __w.Write("</a>" & vbCrLf)
        Next
        __w.Write("</div>" & vbCrLf)
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
