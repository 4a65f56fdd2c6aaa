Namespace UserControls

    Public Class MessageBox

        ''' <summary>Shows the message in the browser as an alert registered on the current page.</summary>
        Public Shared Sub Show(ByVal message As String)
            Dim page As Page = CType(HttpContext.Current.Handler, Page)
            page.ClientScript.RegisterStartupScript(GetType(MessageBox), message,
                "alert(" & HttpUtility.JavaScriptStringEncode(message, True) & ");", True)
        End Sub
    End Class

End Namespace
