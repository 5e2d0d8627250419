''' <summary>
''' Toolbar data: each ToolBarButton holds a caption, URL, id and tooltip, and the toolbar control
''' keeps their list plus the autohide and caption flags.
''' </summary>
Public Class ToolBarButton
    Public Property ButtonCaption As String
    Public Property ButtonUrl As String
    Public Property ButtonId As String
    Public Property ButtonTooltip As String
End Class

Public Class UIComponents_ToolBar
    Inherits System.Web.UI.UserControl

    Public Property Autohide As Boolean
    Public Property ShowCaption As Boolean
    Public Property ToolButtonList As New List(Of ToolBarButton)
End Class
