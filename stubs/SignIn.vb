' Stand-in for the help desk's sign-in and customer search, which are not part of this project. It
' takes the user, customer, account and org element from the query string, puts them into the session
' and opens the deposit account request page, for example:
' SignIn.ashx?UserId=101&CustomerId=1&AccountId=9001&OrgElementId=7
Imports System.Web.SessionState
Imports Pelravia.Bank

Public Class SignIn
    Implements IHttpHandler, IRequiresSessionState

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        SessionHelper.User = New HelpDeskUser With {.UserId = context.Request.QueryString("UserId")}
        SessionHelper.SelectedAccountOrgElementId = CInt(context.Request.QueryString("OrgElementId"))
        context.Session.Item("HelpDesk_CustomerId") = context.Request.QueryString("CustomerId")
        context.Session.Item("HelpDesk_AccountId") = context.Request.QueryString("AccountId")
        context.Response.Redirect("DepositeAccountRequest.aspx")
    End Sub

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

End Class
