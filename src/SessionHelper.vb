Namespace Pelravia.Bank

    ''' <summary>
    ''' The signed-in help-desk user and the selected account's org element, kept in the current
    ''' session.
    ''' </summary>
    Public Class SessionHelper

        ''' <summary>
        ''' Both properties need HttpContext.Current to carry a session, as in a handler marked
        ''' IRequiresSessionState.
        ''' </summary>
        Public Shared Property User As HelpDeskUser
            Get
                ' Gives Nothing until a user is stored, since CType of a missing session item
                ' yields Nothing.
                Return CType(HttpContext.Current.Session.Item("HelpDesk_User"), HelpDeskUser)
            End Get
            Set(value As HelpDeskUser)
                HttpContext.Current.Session.Item("HelpDesk_User") = value
            End Set
        End Property

        Public Shared Property SelectedAccountOrgElementId As Integer
            Get
                ' Reads 0 before any value is stored, because CInt of a missing session item gives
                ' 0.
                Return CInt(HttpContext.Current.Session.Item("HelpDesk_OrgElementId"))
            End Get
            Set(value As Integer)
                HttpContext.Current.Session.Item("HelpDesk_OrgElementId") = value
            End Set
        End Property

    End Class

    Public Class HelpDeskUser
        Public Property UserId As String
    End Class

End Namespace
