' Lets a help-desk user file a stop payment request for a cheque on one of the customer accounts
' cached in session. On first load the cached account table is narrowed to account types 78, 79
' and 82 and bound to a grid, and the first row's radio button is checked. On every load
' Gridselectindex stores the checked row's account id in session, fetches that account's details
' through a client proxy, shows the account number and enables or disables Submit by account type.
' Submit then validates the form, reads the checked row's kiosk id and sends it, the session
' account id and the cheque fields to the request service, so the session key "accountId" is what
' links the selection to the submission.
Imports MelleLio.CWPortalBLL
Imports MelleLio.WsHelpDesk.Proxy
Imports Pelravia.Bank
Imports Pelravia.WebLibrary
Imports System.Data
Imports System.Text
Imports System.Web.UI.WebControls
Imports Pelravia.UserControls

Partial Class StopPaymentRequest
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' A positive request id counts as success and clears the form; zero or less is reported as a
    ''' duplicate. Any exception from parsing, the service or Close is shown as a message instead of
    ''' failing the page.
    ''' </summary>
    Protected Sub uxStopSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxStopSubmit.Click

        ' kioskId stays 0 when no grid row is checked, and that 0 is still sent to the service.
        Dim requestId As Integer
        Dim kioskId As Integer
        With New MelleLio.WsHelpDesk.Proxy.RequestClient
            Try

                ' All missing fields are gathered into one message so the user sees them together.
                ' Only emptiness is checked here, and the cheque date is not checked at all.
                Dim errorString As New StringBuilder

                If (String.IsNullOrEmpty(uxChequeNumber.Text)) Then
                    errorString.Append("Enter Cheque Number <br>")
                End If
                If (String.IsNullOrEmpty(uxPartyName.Text)) Then
                    errorString.Append("Enter Cheque Issued to <br>")
                End If
                If (String.IsNullOrEmpty(uxChequeAmount.Text)) Then
                    errorString.Append("Enter Cheque Amount <br>")
                End If
                If (String.IsNullOrEmpty(uxRemarks.Text)) Then
                    errorString.Append("Enter Remarks <br>")
                End If

                If (errorString.ToString <> String.Empty) Then
                    MessageBox.Show(errorString.ToString)
                    Exit Sub
                End If


                ' Val reads only the leading numeric part, so "abc" gives 0 and "-5" gives -5, and both
                ' are rejected here. "12abc" and "12.5" pass, but Integer.Parse on them throws below and
                ' the catch shows that exception's message.
                If (Val(uxChequeNumber.Text.Trim) <= 0) Then
                    MessageBox.Show("Cheque Number should be greator than 0.")
                    Exit Sub
                End If

                ' Every row is visited, so if more than one radio button were checked, the last
                ' checked row's kiosk id would win.
                For index As Integer = 0 To uxstoppaymentGrid.Rows.Count - 1
                    Dim uxSelectrdo = DirectCast(uxstoppaymentGrid.Rows(index).Cells(0).FindControl("uxselectrdo"), RadioButton)
                    If uxSelectrdo.Checked = True Then
                        kioskId = Convert.ToInt32(Me.uxstoppaymentGrid.DataKeys(index).Item("OrgElementId"))
                    End If
                Next

                ' The account id comes from the session value that Gridselectindex set during
                ' Page_Load, which runs before this click handler, so it matches the row checked
                ' on this postback. CDbl throws on a non-numeric amount, which the catch reports.
                requestId = .SaveStopPaymentRequestWithChannel(SessionHelper.User.UserId, kioskId, Session("accountId"), Integer.Parse(uxChequeNumber.Text.Trim), uxChequeDate.Text, uxPartyName.Text, CDbl(uxChequeAmount.Text.Trim), uxRemarks.Text, 0, 3)
                .Close()
                If requestId > 0 Then
                    MessageBox.Show(String.Format("Stop Payment request submitted successfully and your Request ID is [ {0} ]", requestId.ToString))
                    ClearRequest()
                Else
                    MessageBox.Show("Request already submitted.")
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                ' Releases the channel on every way out; after Close it does nothing.
                .Abort()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Form reset and grid binding happen only on the first request. Gridselectindex runs on every
    ''' request, postbacks included, so the session account and the Submit state follow the current
    ''' radio selection before any click handler runs.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If (Not IsPostBack) Then
                MessageBox.DisplayNone()
                ClearRequest()
                BindAccountGrid()
            End If
            Gridselectindex()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Filters the session DataSet in place, so paging and Gridselectindex later see only the kept
    ''' rows. For example, rows with types 75, 78, 79, 81 and 82 leave three rows: 78, 79 and 82. If
    ''' the table starts empty, nothing is bound and no message is shown.
    ''' </summary>
    Public Sub BindAccountGrid()
        Dim accountList As DataSet
        accountList = CType(Session.Item("HelpDesk_AccountList"), DataSet)
        If accountList.Tables("Account").Rows.Count > 0 Then
            If accountList.Tables("Account").Select("AccountTypeCode IN (78,79,82) ").Length > 0 Then
                ' The matching rows are copied before Clear, because Select returns rows of the
                ' same table that Clear then empties.
                Dim dtable As DataTable = accountList.Tables("Account").Select("AccountTypeCode IN (78,79,82) ").CopyToDataTable()
                accountList.Tables("Account").Clear()
                accountList.Tables("Account").Merge(dtable)

                dtable.Dispose()
                uxstoppaymentGrid.DataSource = accountList.Tables("Account")
                uxstoppaymentGrid.DataBind()
                ' The first row is checked by default so that Gridselectindex always finds a
                ' selection after binding.
                Dim uxSelectrdo = DirectCast(uxstoppaymentGrid.Rows(0).Cells(0).FindControl("uxselectrdo"), RadioButton)
                uxSelectrdo.Checked = True
            Else
                ' With no matching rows the grid is emptied, but the session table keeps all its
                ' rows.
                uxstoppaymentGrid.DataSource = Nothing
                uxstoppaymentGrid.DataBind()
                MessageBox.Show("SB/CA/CC type of accounts required for Stop Payment Request.")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only rows on the current grid page are visited. A checked row whose hidden account id is not
    ''' in the session table is skipped, leaving the session account and the display unchanged.
    ''' </summary>
    Public Sub Gridselectindex()
        Dim accountDetails As DataSet
        For index As Integer = 0 To uxstoppaymentGrid.Rows.Count - 1
            Dim uxSelectrdo = DirectCast(uxstoppaymentGrid.Rows(index).Cells(0).FindControl("uxselectrdo"), RadioButton)
            Dim uxhidgridaccountId = DirectCast(uxstoppaymentGrid.Rows(index).Cells(0).FindControl("hidgridaccountId"), HiddenField)
            Dim kioskId As Integer
            ' The kiosk id is read for every row, but it is used only for the checked one.
            kioskId = Convert.ToInt32(Me.uxstoppaymentGrid.DataKeys(index).Item("OrgElementId"))

            If uxSelectrdo.Checked = True Then
                Dim accountId As Integer = CInt(uxhidgridaccountId.Value)
                Dim accountRow As DataRow = Nothing
                Dim accountList As DataSet
                accountList = CType(Session.Item("HelpDesk_AccountList"), DataSet)
                For Each row As DataRow In accountList.Tables("account").Rows
                    If CInt(row("accountid")) = accountId Then
                        accountRow = row
                        Exit For
                    End If
                Next
                If accountRow Is Nothing Then
                    Continue For
                End If
                ' Session.Add overwrites any earlier value under this key, so the newest checked
                ' account replaces the old one.
                Session.Add("accountId", accountId)
                Dim _clientProxy As New MelleLio.WsHelpDesk.Proxy.ClientClient
                Try
                    accountDetails = _clientProxy.GetAccountDetails(kioskId, accountId)
                    _clientProxy.Close()
                Finally
                    _clientProxy.Abort()
                End Try
                uxAccountNumberForDisplay.Text = CStr(accountRow("AccountNumberWithHead"))

                ' The type code is taken from the service's first table and first row, not from
                ' the cached row. Code 75 disables Submit. Codes 78, 79, 81, 82 and 83 enable it.
                ' Any other code leaves Submit and the info label as they were.
                Select Case CInt(accountDetails.Tables(0).Rows(0).Item("AccountTypeCode").ToString)
                    Case 75
                        uxMessageInfo.Visible = True
                        uxMessageInfo.Text = "There is no provision of Stop Payment Request for FD Accounts "
                        PageHelper.ResetControls(eControlState.Disable, uxStopSubmit)

                    Case 81
                        uxMessageInfo.Visible = False
                        PageHelper.ResetControls(eControlState.Enable, uxStopSubmit)
                    Case 79
                        uxMessageInfo.Visible = False
                        PageHelper.ResetControls(eControlState.Enable, uxStopSubmit)
                    Case 82
                        uxMessageInfo.Visible = False
                        PageHelper.ResetControls(eControlState.Enable, uxStopSubmit)
                    Case 78
                        uxMessageInfo.Visible = False
                        PageHelper.ResetControls(eControlState.Enable, uxStopSubmit)
                    Case 83
                        uxMessageInfo.Visible = False
                        PageHelper.ResetControls(eControlState.Enable, uxStopSubmit)
                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' Used on first load, after a successful submit and on Cancel. The cheque date is set to
    ''' today's date as text.
    ''' </summary>
    Private Sub ClearRequest()
        PageHelper.ResetControls(eControlState.Reset, _
                                 uxChequeNumber, uxPartyName, uxChequeAmount, uxChequebookNumber, uxRemarks, uxMessageInfo)
        uxChequeDate.Text = Now.Date
    End Sub

    Protected Sub uxCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCancel.Click
        ClearRequest()
        MessageBox.DisplayNone()
    End Sub

    Protected Sub uxstoppaymentGrid_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles uxstoppaymentGrid.PageIndexChanging

        ' The rebind uses the session table, which was already narrowed on first load.
        uxstoppaymentGrid.PageIndex = e.NewPageIndex
        Dim accountList As DataSet
        accountList = CType(Session.Item("HelpDesk_AccountList"), DataSet)
        uxstoppaymentGrid.DataSource = accountList.Tables("Account")
        uxstoppaymentGrid.DataBind()
        ' As on the first load, the new page's first row is checked so that the session account,
        ' the shown account and Submit follow a row that is checked on the page.
        Dim uxSelectrdo = DirectCast(uxstoppaymentGrid.Rows(0).Cells(0).FindControl("uxselectrdo"), RadioButton)
        uxSelectrdo.Checked = True
        Gridselectindex()
    End Sub

    ''' <summary>
    ''' Edit works here as a toggle on the row's link text. The handler never sets EditIndex; only
    ''' the links change. Example: a balance of "-1234.5" shows "1234.50 Dr " and "250" shows
    ''' "250.00 Cr ". A zero balance shows as Dr because only values above 0 count as Cr.
    ''' </summary>
    Private Sub uxstoppaymentGrid_RowEditing(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewEditEventArgs) Handles uxstoppaymentGrid.RowEditing
        Dim uxShowOrHideButton = DirectCast(uxstoppaymentGrid.Rows(e.NewEditIndex).FindControl("uxShowBalance"), LinkButton)
        If (uxShowOrHideButton.Text = "Show Balance") Then

            Dim balance As String = DirectCast(Me.uxstoppaymentGrid.Rows(e.NewEditIndex).FindControl("hdBalance"), HiddenField).Value
            uxShowOrHideButton.Text = Math.Abs(CDbl(balance)).ToString("F2") + If(CDbl(balance) > 0, " Cr ", " Dr ")
            uxShowOrHideButton.ForeColor = Drawing.Color.Navy
            DirectCast(uxstoppaymentGrid.Rows(e.NewEditIndex).FindControl("uxHideBalance"), LinkButton).Visible = True
        Else
            ' A second click on the row hides the Hide link and restores the "Show Balance" text
            ' for the next toggle.
            DirectCast(uxstoppaymentGrid.Rows(e.NewEditIndex).FindControl("uxHideBalance"), LinkButton).Visible = False
            uxShowOrHideButton.Text = "Show Balance"
        End If
    End Sub

End Class
