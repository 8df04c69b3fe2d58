Namespace Pelravia.UserControls
    Public Class MessageBox
        ''' <summary>
        ''' Alerts the message to the visitor when the current page has rendered.
        ''' </summary>
        Public Shared Sub Show(ByVal message As String)
            Dim page As Page = CType(HttpContext.Current.Handler, Page)
            page.ClientScript.RegisterStartupScript(GetType(MessageBox), message, "alert('" & HttpUtility.JavaScriptStringEncode(message) & "');", True)
        End Sub
    End Class
End Namespace
