Namespace Pelravia.WebLibrary
    Public Enum eControlState
        Reset
        Enable
        Disable
    End Enum

    Public Class PageHelper
        ''' <summary>
        ''' Reset empties the text of the given text boxes and labels; Enable and Disable set
        ''' their Enabled state.
        ''' </summary>
        Public Shared Sub ResetControls(ByVal state As eControlState, ByVal ParamArray controls() As WebControl)
            For Each control As WebControl In controls
                If state = eControlState.Reset Then
                    DirectCast(control, ITextControl).Text = String.Empty
                Else
                    control.Enabled = (state = eControlState.Enable)
                End If
            Next
        End Sub
    End Class
End Namespace
