Namespace Pelravia.WebLibrary
    ''' <summary>
    ''' The master page's message area. Show and DisplayNone act on the instance of the current
    ''' request; its text and visibility are kept in view state, so a message stays shown on
    ''' later postbacks until DisplayNone hides it. The text is written as markup.
    ''' </summary>
    Public Class MessageBox
        Inherits Label

        Public Sub New()
            Visible = False
        End Sub

        Protected Overrides Sub OnInit(ByVal e As EventArgs)
            MyBase.OnInit(e)
            HttpContext.Current.Items(GetType(MessageBox)) = Me
        End Sub

        Private Shared ReadOnly Property Current() As MessageBox
            Get
                Return CType(HttpContext.Current.Items(GetType(MessageBox)), MessageBox)
            End Get
        End Property

        Public Shared Sub Show(ByVal message As String)
            Current.Text = message
            Current.Visible = True
        End Sub

        Public Shared Sub DisplayNone()
            Current.Visible = False
        End Sub
    End Class
End Namespace
