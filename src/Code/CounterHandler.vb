'The change-counter dialog's calls: GET ?HoCode= lists that hospital's counters as options;
'POST HoCode and Counter keeps the choice in the session. Any call keeps the session alive.
Public Class CounterHandler
    Implements IHttpHandler, IRequiresSessionState

    ''' <summary>
    ''' Returns True because the handler keeps no per-request fields, so one instance can serve many
    ''' requests.
    ''' </summary>
    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim hoCode As String = context.Request("HoCode")
        ' Without HoCode nothing is written, so a keep-alive call that sends only Module gets an
        ' empty response with the default status.
        If hoCode Is Nothing Then Return
        Dim counters As DataTable = New Cylaza.Mediware.CAS.Domain.OPAdvanceBLL().GetCounters(hoCode)
        If context.Request.HttpMethod = "POST" Then
            ' A posted code not in this hospital's list, such as C3 or 0 for hospital 1, leaves
            ' chosen as Nothing.
            Dim chosen As DataRow = counters.Rows.Cast(Of DataRow).FirstOrDefault(Function(r) r("CounterCode").ToString = context.Request("Counter"))
            If chosen Is Nothing Then
                context.Response.StatusCode = 400
                context.Response.Write("Please choose a counter.")
                Return
            End If
            ' The session is written only after a match, so a refused choice leaves the earlier
            ' counter in place.
            context.Session("HoCode") = hoCode
            context.Session("IpCounterCode") = chosen("CounterCode").ToString
            context.Session("IPCounterName") = chosen("CounterName").ToString
            Return
        End If
        For Each r As DataRow In counters.Rows
            ' Each counter becomes one option line ending in a line feed, with the code and name
            ' HTML-encoded.
            context.Response.Write("<option value=""" & HttpUtility.HtmlAttributeEncode(r("CounterCode").ToString) & """>" & HttpUtility.HtmlEncode(r("CounterName")) & "</option>" & vbLf)
        Next
    End Sub

End Class
