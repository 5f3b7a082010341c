Imports MelleLio.CWPortalBLL

Namespace Pelravia.WebLibrary
    Public Class SessionHelper
        ''' <summary>
        ''' The help desk user that the sign-in put into the session.
        ''' </summary>
        Public Shared ReadOnly Property User() As User
            Get
                Return CType(HttpContext.Current.Session("User"), User)
            End Get
        End Property
    End Class
End Namespace
