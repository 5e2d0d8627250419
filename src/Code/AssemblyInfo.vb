Public Class AssemblyInfo

    Public Shared Function GetProductLogo() As String
        Return "ProductLogo.png"
    End Function

    Public Shared Function GetApplicationFooterNote() As String
        Dim app As Assembly = GetType(AssemblyInfo).Assembly
        Return HttpUtility.HtmlEncode(app.GetCustomAttribute(Of AssemblyProductAttribute)().Product & " - " & app.GetCustomAttribute(Of AssemblyCopyrightAttribute)().Copyright)
    End Function

    'No licence ships with this code: the footer always shows the unlicensed type
    Public Shared Function GetLicenseType() As String
        Return "Unlicensed"
    End Function

End Class
