' Stand-in for the HelpDesk web service and its client proxies (WCF in the full program), which
' can't be had here. Accounts come from Accounts.xml beside this assembly; saved stop payment
' requests are kept in the site's App_Data/StopPaymentRequests.xml.
Namespace MelleLio.WsHelpDesk.Proxy
    Friend Class HelpDeskData
        Public Shared Function Accounts(ByVal filter As String) As DataTable
            Dim data As New DataSet
            data.ReadXml(Path.Combine(HttpRuntime.BinDirectory, "Accounts.xml"))
            data.Tables("Account").DefaultView.RowFilter = filter
            Return data.Tables("Account").DefaultView.ToTable("Account")
        End Function
    End Class

    Public Class ClientClient
        Public Function GetAccountDetails(ByVal kioskId As Integer, ByVal accountId As Integer) As DataSet
            Dim result As New DataSet
            result.Tables.Add(HelpDeskData.Accounts(String.Format("AccountId = {0} AND OrgElementId = {1}", accountId, kioskId)))
            Return result
        End Function

        ''' <summary>
        ''' Empty in this stub, so nothing is closed; a WCF client proxy's Close closes its channel
        ''' gracefully and can throw if the channel has faulted.
        ''' </summary>
        Public Sub Close()
        End Sub

        ''' <summary>
        ''' Empty in this stub; a WCF client proxy's Abort drops its channel at once without
        ''' waiting.
        ''' </summary>
        Public Sub Abort()
        End Sub
    End Class

    Public Class RequestClient
        Private Shared ReadOnly FileLock As New Object

        ''' <summary>
        ''' Saves the request and returns its new Request ID, or 0 when a request for the same
        ''' account and cheque number was saved before.
        ''' </summary>
        Public Function SaveStopPaymentRequestWithChannel(ByVal userId As Integer, ByVal kioskId As Integer, ByVal accountId As Integer,
                                                          ByVal chequeNumber As Integer, ByVal chequeDate As Date, ByVal payee As String,
                                                          ByVal amount As Double, ByVal remarks As String, ByVal chequebookNumber As Integer,
                                                          ByVal channel As Integer) As Integer
            Dim file As String = Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data", "StopPaymentRequests.xml")
            SyncLock FileLock
                Dim requests As New DataSet("StopPaymentRequests")
                If IO.File.Exists(file) Then
                    requests.ReadXml(file)
                Else
                    With requests.Tables.Add("Request").Columns
                        .Add("RequestId", GetType(Integer))
                        .Add("UserId", GetType(Integer))
                        .Add("KioskId", GetType(Integer))
                        .Add("AccountId", GetType(Integer))
                        .Add("ChequeNumber", GetType(Integer))
                        .Add("ChequeDate", GetType(Date))
                        .Add("Payee", GetType(String))
                        .Add("Amount", GetType(Double))
                        .Add("Remarks", GetType(String))
                        .Add("ChequebookNumber", GetType(Integer))
                        .Add("Channel", GetType(Integer))
                    End With
                End If
                Dim table As DataTable = requests.Tables("Request")
                If table.Select(String.Format("AccountId = {0} AND ChequeNumber = {1}", accountId, chequeNumber)).Length > 0 Then
                    Return 0
                End If
                Dim requestId As Integer = table.Rows.Count + 1
                table.Rows.Add(requestId, userId, kioskId, accountId, chequeNumber, chequeDate, payee, amount, remarks, chequebookNumber, channel)
                Directory.CreateDirectory(Path.GetDirectoryName(file))
                requests.WriteXml(file, XmlWriteMode.WriteSchema)
                Return requestId
            End SyncLock
        End Function

        ''' <summary>
        ''' Empty in this stub, where a WCF client proxy would close its channel.
        ''' </summary>
        Public Sub Close()
        End Sub

        ''' <summary>
        ''' Empty in this stub, where a WCF client proxy would abort its channel.
        ''' </summary>
        Public Sub Abort()
        End Sub
    End Class
End Namespace
