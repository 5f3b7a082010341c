Namespace Pelravia.UserControls
    Partial Public Class PelraviaDatePicker
        Inherits System.Web.UI.UserControl

        Protected WithEvents uxDate As TextBox

        ''' <summary>
        ''' The date as typed in the picker's text box.
        ''' </summary>
        Public Property Text() As String
            Get
                Return uxDate.Text
            End Get
            Set(ByVal value As String)
                uxDate.Text = value
            End Set
        End Property
    End Class
End Namespace
