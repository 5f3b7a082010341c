' Builds the control tree and output for a page that lists accounts in a paged grid, with a radio
' selector and a show or hide balance toggle in each row, and collects cheque details for a
' stop-payment request. The constructor loads the string resource and file dependency list once
' per application domain. FrameworkInitialize then sets the master page, theme and a content
' template. That template builds each grid column, input and button through a builder method that
' also fills the matching page field. A render delegate writes fixed markup and resource slices
' between the built controls by child index, so the build order and the render order must stay in
' step. A small factory class creates page instances.
Imports System.Drawing
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' ASP.NET instantiates this type for requests to ~/StopPaymentRequest.aspx. It adds only control
''' construction and rendering on top of the inherited StopPaymentRequest class, which declares the
''' control fields that these builders fill.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class stoppaymentrequest_aspx
    Inherits Global.StopPaymentRequest

    ''' <summary>
    ''' Becomes True once the first instance has loaded the string resource and dependency list. As
    ''' a Shared field it spans every request in the application domain, so later constructions skip
    ''' that work.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the page's string resource, which is set as the resource pointer in
    ''' FrameworkInitialize and then sliced by offset and length in __RenderContent1.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped list of the ten files this page depends on. It is re-added on every request by
    ''' AddWrappedFileDependencies, so a change to any of those files invalidates the page.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/StopPaymentRequest.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' In Visual Basic the bound 9 is the highest index, so the array has ten slots, 0
            ' through 9, which matches the ten paths assigned below.
            Dim dependencies(9) As String
            dependencies(0) = "~/StopPaymentRequest.aspx"
            dependencies(1) = "~/UserControls/VerticalMenu.ascx.vb"
            dependencies(2) = "~/UserControls/VerticalMenu.ascx"
            dependencies(3) = "~/HelpDesk.master"
            dependencies(4) = "~/UserControls/HorizontalMenu.ascx"
            dependencies(5) = "~/UserControls/HorizontalMenu.ascx.vb"
            dependencies(6) = "~/HelpDesk.master.vb"
            dependencies(7) = "~/UserControls/PELRAVIADatePicker.ascx.vb"
            dependencies(8) = "~/UserControls/PelraviaDatePicker.ascx"
            dependencies(9) = "~/StopPaymentRequest.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False turns off the automatic wiring of page handlers by method name, such as
    ''' Page_Load, so any page handler has to be attached explicitly.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControlvldSummary() As ValidationSummary
        Dim summary As New ValidationSummary()
        ' Each builder stores the new control in the page field of the same name before
        ' configuring it. Without that step, code working through the field would see Nothing
        ' instead of the live control.
        vldSummary = summary
        summary.TemplateControl = Me
        summary.ApplyStyleSheetSkin(Me)
        summary.ID = "vldSummary"
        summary.DisplayMode = ValidationSummaryDisplayMode.BulletList
        summary.ShowMessageBox = False
        ' With both ShowSummary and ShowMessageBox off, neither the header text nor the bullet
        ' list is displayed while these settings hold.
        summary.ShowSummary = False
        summary.HeaderText = "Please refer following error(s)."
        Return summary
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxMessageInfo() As Label
        Dim messageLabel As New Label()
        uxMessageInfo = messageLabel
        messageLabel.TemplateControl = Me
        messageLabel.ApplyStyleSheetSkin(Me)
        messageLabel.ID = "uxMessageInfo"
        messageLabel.Text = "Label"
        ' The label starts hidden with placeholder text. An invisible Label renders nothing, so a
        ' message appears only after code sets its Text and makes it visible.
        messageLabel.Visible = False
        messageLabel.Font.Bold = True
        messageLabel.ForeColor = Color.Red
        Return messageLabel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As RadioButton
        Dim radio As New RadioButton()
        radio.TemplateControl = Me
        radio.ApplyStyleSheetSkin(Me)
        radio.ID = "uxselectrdo"
        radio.AutoPostBack = True
        ' Clicking calls the client function RadioCheck with this radio. That script, written by
        ' __RenderContent1, looks up the grid by its client ID, and AutoPostBack then submits the
        ' form.
        DirectCast(radio, IAttributeAccessor).SetAttribute("onclick", "RadioCheck(this);")
        Return radio
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HiddenField
        Dim hidden As New HiddenField()
        hidden.TemplateControl = Me
        hidden.ID = "hidgridaccountId"
        ' The handler runs when the row binds, so Value carries that row's AccountId and not a
        ' value from another row.
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control6
        Return hidden
    End Function

    ''' <summary>
    ''' Eval reads AccountId from the current row's data item. Convert.ToString turns a null or
    ''' DBNull value into an empty string rather than failing.
    ''' </summary>
    Public Sub __DataBinding__control6(sender As Object, e As EventArgs)
        Dim target As HiddenField = DirectCast(sender, HiddenField)
        target.Value = Convert.ToString(Me.Eval("AccountId"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ctrl As Control)
        Dim radio As RadioButton
        Dim hidden As HiddenField
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        radio = __BuildControl__control5()
        parser.AddParsedSubObject(radio)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        hidden = __BuildControl__control6()
        parser.AddParsedSubObject(hidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
        style.CssClass = ".selnora-th"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As TemplateField
        Dim field As New TemplateField()
        ' The Nothing argument supplies no extract method, so this template only pushes data out
        ' through Eval and never reads values back for two-way binding.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control4), Nothing)
        ' This column has no HeaderText, so its header cell shows only the styling set here.
        __BuildControl__control7(field.HeaderStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
        style.CssClass = ".selnora-th"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As BoundField
        Dim field As New BoundField()
        field.HeaderText = "Account Number"
        ' BoundField reads FullAccountNumber from each data item. A data source whose items lack
        ' that field makes the grid throw when it binds.
        field.DataField = "FullAccountNumber"
        __BuildControl__control9(field.HeaderStyle)
        __BuildControl__control10(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
        style.CssClass = ".selnora-th"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As BoundField
        Dim field As New BoundField()
        field.HeaderText = "Account Type"
        field.DataField = "AccountType"
        __BuildControl__control12(field.HeaderStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
        style.CssClass = ".selnora-th"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As BoundField
        Dim field As New BoundField()
        field.HeaderText = "Branch Name"
        field.DataField = "BranchName"
        __BuildControl__control14(field.HeaderStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As LinkButton
        Dim link As New LinkButton()
        link.TemplateControl = Me
        link.ApplyStyleSheetSkin(Me)
        link.ID = "uxShowBalance"
        DirectCast(link, IAttributeAccessor).SetAttribute("AutoPostBack", "true")
        link.Text = "Show Balance"
        ' Besides its own Click, the link bubbles an Edit command to the grid for its row, which
        ' GridView raises as RowEditing. The Hide link uses the same command name.
        link.CommandName = "Edit"
        ' The balance toggle posts back without running the validators on the cheque form.
        link.CausesValidation = False
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As HiddenField
        Dim hidden As New HiddenField()
        hidden.TemplateControl = Me
        hidden.ID = "hdBalance"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control18
        Return hidden
    End Function

    Public Sub __DataBinding__control18(sender As Object, e As EventArgs)
        Dim target As HiddenField = DirectCast(sender, HiddenField)
        ' The row's Balance is converted with the current culture, so a decimal such as 1234.5 is
        ' written with that culture's decimal separator into the hidden input.
        target.Value = Convert.ToString(Me.Eval("Balance"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As LinkButton
        Dim link As New LinkButton()
        link.TemplateControl = Me
        link.ApplyStyleSheetSkin(Me)
        link.ID = "uxHideBalance"
        DirectCast(link, IAttributeAccessor).SetAttribute("AutoPostBack", "true")
        link.Text = "Hide Balance"
        link.CommandName = "Edit"
        ' The Hide link starts invisible, and an invisible server control is not rendered at all.
        ' Each row therefore shows only the Show link unless code changes the Visible flags.
        link.Visible = False
        link.CausesValidation = False
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ctrl As Control)
        Dim showLink As LinkButton
        Dim hidden As HiddenField
        Dim hideLink As LinkButton
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        showLink = __BuildControl__control17()
        parser.AddParsedSubObject(showLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        hidden = __BuildControl__control18()
        parser.AddParsedSubObject(hidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        hideLink = __BuildControl__control19()
        parser.AddParsedSubObject(hideLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
        style.CssClass = ".selnora-th"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control16), Nothing)
        field.HeaderText = "Balance"
        __BuildControl__control20(field.HeaderStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(columns As DataControlFieldCollection)
        Dim selectField As TemplateField = __BuildControl__control3()
        columns.Add(selectField)
        Dim accountNumberField As BoundField = __BuildControl__control8()
        columns.Add(accountNumberField)
        Dim accountTypeField As BoundField = __BuildControl__control11()
        columns.Add(accountTypeField)
        Dim branchField As BoundField = __BuildControl__control13()
        columns.Add(branchField)
        Dim balanceField As TemplateField = __BuildControl__control15()
        columns.Add(balanceField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControluxstoppaymentGrid() As GridView
        Dim grid As New GridView()
        uxstoppaymentGrid = grid
        grid.TemplateControl = Me
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "uxstoppaymentGrid"
        grid.Width = New Unit(98.0R, UnitType.Percentage)
        grid.AutoGenerateColumns = False
        ' With paging on and five rows per page, 12 data items give three pages of 5, 5 and 2
        ' rows.
        grid.PageSize = 5
        ' The grid keeps each row's OrgElementId in its DataKeys, stored in view state. Code can
        ' then look up a row's key by row index on postback without rebinding.
        grid.DataKeyNames = New String() {"OrgElementId"}
        grid.AllowPaging = True
        __BuildControl__control2(grid.Columns)
        Return grid
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxAccountNumberForDisplay() As Label
        Dim accountLabel As New Label()
        uxAccountNumberForDisplay = accountLabel
        accountLabel.TemplateControl = Me
        accountLabel.ApplyStyleSheetSkin(Me)
        accountLabel.ID = "uxAccountNumberForDisplay"
        accountLabel.Font.Bold = True
        Return accountLabel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxChequeNumber() As TextBox
        Dim box As New TextBox()
        uxChequeNumber = box
        box.TemplateControl = Me
        box.ApplyStyleSheetSkin(Me)
        box.ID = "uxChequeNumber"
        box.CssClass = "form-control"
        box.Width = New Unit(200.0R, UnitType.Pixel)
        box.MaxLength = 30
        ' returning the client validatenumerics result from onkeypress means a false result
        ' cancels that keystroke in the browser.
        DirectCast(box, IAttributeAccessor).SetAttribute("onkeypress", "return validatenumerics(event);")
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        DirectCast(cell, IAttributeAccessor).SetAttribute("class", "bold")
        Dim parser As IParserAccessor = cell
        ' The caption and its red asterisk are a single literal child of the label cell.
        parser.AddParsedSubObject(New LiteralControl("Chequebook Number:<span style=""color: red"">*</span>" & vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxChequebookNumber() As TextBox
        Dim box As New TextBox()
        uxChequebookNumber = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "uxChequebookNumber"
        box.CssClass = "form-control"
        box.Width = New Unit(200.0R, UnitType.Pixel)
        box.MaxLength = 30
        DirectCast(box, IAttributeAccessor).SetAttribute("onkeypress", "return validatenumerics(event);")
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        parser.AddParsedSubObject(__BuildControluxChequebookNumber())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                   " & vbCrLf & "                                   " & vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(cells As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = __BuildControl__control23()
        cells.Add(labelCell)
        Dim inputCell As HtmlTableCell = __BuildControl__control24()
        cells.Add(inputCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As HtmlTableRow
        Dim row As New HtmlTableRow()
        row.TemplateControl = Me
        DirectCast(row, IAttributeAccessor).SetAttribute("class", "bg1")
        ' The whole chequebook row starts hidden. While Visible is False, neither its caption nor
        ' uxChequebookNumber is rendered, so that box posts no value until code shows the row.
        row.Visible = False
        __BuildControl__control22(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxChequeDate() As usercontrols_tssipldatepicker_ascx
        Dim picker As New usercontrols_tssipldatepicker_ascx()
        uxChequeDate = picker
        ' A user control created in code must be initialized against the page with
        ' InitializeAsUserControl so that it builds its own child controls.
        picker.InitializeAsUserControl(Me.Page)
        picker.ID = "uxChequeDate"
        Return picker
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxPartyName() As TextBox
        Dim box As New TextBox()
        uxPartyName = box
        box.TemplateControl = Me
        box.ApplyStyleSheetSkin(Me)
        box.ID = "uxPartyName"
        box.CssClass = "form-control"
        box.Width = New Unit(200.0R, UnitType.Pixel)
        box.MaxLength = 30
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxChequeAmount() As TextBox
        Dim box As New TextBox()
        uxChequeAmount = box
        box.TemplateControl = Me
        box.ApplyStyleSheetSkin(Me)
        box.ID = "uxChequeAmount"
        box.CssClass = "form-control"
        box.Width = New Unit(200.0R, UnitType.Pixel)
        box.MaxLength = 15
        ' MaskMoney filters keystrokes on the client, and MaxLength 15 caps the amount text at 15
        ' characters in the browser.
        DirectCast(box, IAttributeAccessor).SetAttribute("onkeypress", "return MaskMoney(event);")
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxRemarks() As TextBox
        Dim box As New TextBox()
        uxRemarks = box
        box.TemplateControl = Me
        box.ApplyStyleSheetSkin(Me)
        box.ID = "uxRemarks"
        box.CssClass = "form-control"
        box.Width = New Unit(200.0R, UnitType.Pixel)
        box.MaxLength = 30
        box.TextMode = TextBoxMode.MultiLine
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxStopSubmit() As Button
        Dim submitButton As New Button()
        ' CausesValidation keeps its default of True, so the page validators run before the Submit
        ' click is raised.
        uxStopSubmit = submitButton
        submitButton.TemplateControl = Me
        submitButton.ApplyStyleSheetSkin(Me)
        submitButton.ID = "uxStopSubmit"
        submitButton.CssClass = "btn btn-default"
        submitButton.Text = "Submit"
        Return submitButton
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxCancel() As Button
        Dim cancelButton As New Button()
        uxCancel = cancelButton
        cancelButton.TemplateControl = Me
        cancelButton.ApplyStyleSheetSkin(Me)
        cancelButton.ID = "uxCancel"
        cancelButton.CssClass = "btn btn-default"
        cancelButton.Text = "Cancel"
        ' Cancel posts back without validation, so an incomplete form does not block it.
        cancelButton.CausesValidation = False
        Return cancelButton
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent1(ctrl As Control)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(__BuildControlvldSummary())
        parser.AddParsedSubObject(__BuildControluxMessageInfo())
        parser.AddParsedSubObject(__BuildControluxstoppaymentGrid())
        parser.AddParsedSubObject(__BuildControluxAccountNumberForDisplay())
        parser.AddParsedSubObject(__BuildControluxChequeNumber())
        parser.AddParsedSubObject(__BuildControl__control21())
        parser.AddParsedSubObject(__BuildControluxChequeDate())
        parser.AddParsedSubObject(__BuildControluxPartyName())
        parser.AddParsedSubObject(__BuildControluxChequeAmount())
        parser.AddParsedSubObject(__BuildControluxRemarks())
        parser.AddParsedSubObject(__BuildControluxStopSubmit())
        parser.AddParsedSubObject(__BuildControluxCancel())
        ' This replaces the default rendering of the children with __RenderContent1, which writes
        ' the surrounding HTML itself and renders each child by index.
        ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent1))
    End Sub

    ''' <summary>
    ''' Writes markup and children in a fixed sequence. The resource slices are contiguous, each
    ''' given by start and length: 0+1235 gives 1235, 1235+558 gives 1793, and so on up to 3488+535.
    ''' A markup change must keep these offsets, lengths and the child index after each slice in
    ''' step.
    ''' </summary>
    Private Sub __RenderContent1(writer As HtmlTextWriter, parameterContainer As Control)
        writer.Write(vbCrLf & "    " & vbCrLf & vbCrLf & vbCrLf & "    <script type=""text/javascript"">" & vbCrLf & "        function RadioCheck(rb) {" & vbCrLf & "            var gv = document.getElementById(""")
        ' Writes the grid's runtime ClientID into the script. Inside the master page's naming
        ' container that ID differs from uxstoppaymentGrid, so the literal server ID would not
        ' find the element.
        writer.Write(uxstoppaymentGrid.ClientID)
        Me.WriteUTF8ResourceString(writer, 0, 1235, True)
        ' Rendering an invisible child writes nothing, so hidden controls such as uxMessageInfo or
        ' the chequebook row leave only the surrounding literal markup.
        parameterContainer.Controls(0).RenderControl(writer)
        writer.Write(vbCrLf & "    ")
        parameterContainer.Controls(1).RenderControl(writer)
        writer.Write(vbCrLf & vbCrLf & vbCrLf & "    <div class=""account-main"">" & vbCrLf & "        <div class=""main-form"">" & vbCrLf & "            <fieldset>" & vbCrLf & "                <legend>Account Details</legend>" & vbCrLf & "                ")
        parameterContainer.Controls(2).RenderControl(writer)
        Me.WriteUTF8ResourceString(writer, 1235, 558, True)
        parameterContainer.Controls(3).RenderControl(writer)
        Me.WriteUTF8ResourceString(writer, 1793, 333, True)
        parameterContainer.Controls(4).RenderControl(writer)
        ' These closing cell and row tags follow uxChequeNumber, and the row at index 5 is emitted
        ' next as its own tr element.
        writer.Write(vbCrLf & "                                    " & vbCrLf & "                                   " & vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                            ")
        parameterContainer.Controls(5).RenderControl(writer)
        Me.WriteUTF8ResourceString(writer, 2126, 257, True)
        parameterContainer.Controls(6).RenderControl(writer)
        Me.WriteUTF8ResourceString(writer, 2383, 336, True)
        parameterContainer.Controls(7).RenderControl(writer)
        Me.WriteUTF8ResourceString(writer, 2719, 368, True)
        parameterContainer.Controls(8).RenderControl(writer)
        Me.WriteUTF8ResourceString(writer, 3087, 401, True)
        parameterContainer.Controls(9).RenderControl(writer)
        Me.WriteUTF8ResourceString(writer, 3488, 535, True)
        parameterContainer.Controls(10).RenderControl(writer)
        writer.Write(vbCrLf & "                                    ")
        parameterContainer.Controls(11).RenderControl(writer)
        writer.Write(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                    </div>" & vbCrLf & "                </fieldset>" & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ctrl As stoppaymentrequest_aspx)
        ctrl.MasterPageFile = "~/HelpDesk.master"
        ctrl.Title = "Stop Payment Request"
        ctrl.Theme = "bank_theme1"
        ' Culture set here is in place before any data binding, so the CurrentCulture conversions
        ' in the Eval handlers use it.
        InitializeCulture()
        ' The key must match the ContentPlaceHolder ID in HelpDesk.master. The template is
        ' instantiated into that placeholder when the master page is applied.
        AddContentTemplate("CPH_HelpDesk", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' The resource pointer is set before the tree is built, and every WriteUTF8ResourceString
        ' call in __RenderContent1 reads from it.
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        ' Re-registers the cached dependency list on each instance, using the list built once in
        ' the constructor.
        AddWrappedFileDependencies(__fileDependencies)
        ' ValidateInput marks Form, QueryString and Cookies for request validation, which runs
        ' when each collection is first read.
        Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 174317836
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(context As HttpContext)
        ' Runs the standard page life cycle, which is what calls FrameworkInitialize above.
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace

Namespace __ASP
''' <summary>
''' The private constructor means the class cannot be instantiated, so callers use its Shared
''' method, which returns a new page typed as Object.
''' </summary>
Friend Class FastObjectFactory_app_web_stoppaymentrequest_aspx_cdcab7d2
    Private Sub New()
    End Sub

    Public Shared Function Create_ASP_stoppaymentrequest_aspx() As Object
        Return New Global.ASP.stoppaymentrequest_aspx()
    End Function
End Class
End Namespace
