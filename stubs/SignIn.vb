' Stand-in for the help desk's sign-in and customer look-up, which are not part of this site. On
' each new session it signs in help desk user 1 and puts the accounts of the customer named by
' the first request's "customer" query value (1 without one) into Session("HelpDesk_AccountList").
Imports MelleLio.WsHelpDesk.Proxy

Namespace MelleLio.CWPortalBLL
    Public Class User
        Public Property UserId As Integer
    End Class

    Public Class SignInModule
        Implements IHttpModule

        Public Sub Init(ByVal application As HttpApplication) Implements IHttpModule.Init
            AddHandler application.PostAcquireRequestState, AddressOf SignIn
        End Sub

        Private Sub SignIn(ByVal sender As Object, ByVal e As EventArgs)
            Dim context As HttpContext = DirectCast(sender, HttpApplication).Context
            If context.Session Is Nothing OrElse Not context.Session.IsNewSession Then
                Return
            End If
            Dim customerId As Integer = CInt(If(context.Request.QueryString("customer"), "1"))
            Dim accountList As New DataSet
            accountList.Tables.Add(HelpDeskData.Accounts("CustomerId = " & customerId))
            context.Session("User") = New User With {.UserId = 1}
            context.Session("HelpDesk_AccountList") = accountList
        End Sub

        Public Sub Dispose() Implements IHttpModule.Dispose
        End Sub
    End Class
End Namespace
