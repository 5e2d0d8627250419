Public Class UIComponents_Alerts
    Inherits System.Web.UI.UserControl

    Public Property CurrentModule As String
    'Minutes between the pings that keep the session alive
    Public Property PingInterval As Integer
End Class
