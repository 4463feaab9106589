Namespace Pelravia.UserControls

    ''' <summary>
    ''' Shows a message to the user as an alert that the page returned by the current request runs
    ''' when it loads.
    ''' </summary>
    Public Class MessageBox

        Public Shared Sub Show(ByVal message As String)
            Dim page As Page = CType(HttpContext.Current.Handler, Page)
            ' Each message gets a key of its own, so every message of a request is shown.
            page.ClientScript.RegisterStartupScript(GetType(MessageBox), Guid.NewGuid().ToString(), "alert(" & HttpUtility.JavaScriptStringEncode(message, True) & ");", True)
        End Sub

    End Class

End Namespace
