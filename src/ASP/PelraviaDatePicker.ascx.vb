Namespace ASP
''' <summary>
''' Field 15 is the point to keep in mind: the Text property of PelraviaDatePicker reads and writes
''' uxDate, so it only works after FrameworkInitialize has built this box.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class usercontrols_tssipldatepicker_ascx
    Inherits Global.Pelravia.UserControls.PelraviaDatePicker

    <DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/UserControls/PelraviaDatePicker.ascx"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControluxDate() As TextBox
        Dim box As New TextBox()
        ' Assigns the partial class's WithEvents field, which is what ties the Text property to
        ' this box.
        uxDate = box
        box.TemplateControl = Me
        box.ID = "uxDate"
        box.CssClass = "form-control"
        box.Width = New Unit(200.0R, UnitType.Pixel)
        ' Ten characters is the length of a date such as 01/02/2025, the form the tests type into
        ' it.
        box.MaxLength = 10
        Return box
    End Function

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Dim parser As IParserAccessor = Me
        parser.AddParsedSubObject(__BuildControluxDate())
    End Sub
End Class
End Namespace
