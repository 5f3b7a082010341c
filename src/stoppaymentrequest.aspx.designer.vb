Option Strict On
Option Explicit On


Partial Public Class StopPaymentRequest

    '''<summary>
    '''vldSummary control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents vldSummary As Global.System.Web.UI.WebControls.ValidationSummary

    '''<summary>
    '''uxMessageInfo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxMessageInfo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxstoppaymentGrid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxstoppaymentGrid As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''uxAccountNumberForDisplay control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxAccountNumberForDisplay As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxChequeNumber control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxChequeNumber As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxChequebookNumber control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxChequebookNumber As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxChequeDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxChequeDate As Global.ASP.usercontrols_tssipldatepicker_ascx

    '''<summary>
    '''uxPartyName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxPartyName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxChequeAmount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxChequeAmount As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxRemarks control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxRemarks As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxStopSubmit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxStopSubmit As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxCancel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxCancel As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Profile property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property
End Class
