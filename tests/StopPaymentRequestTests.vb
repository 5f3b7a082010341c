''' <summary>
''' The jobs of the Stop Payment Request page, each run as a browser runs it on the started site.
''' </summary>
Public Class StopPaymentRequestJobs
    ''' <summary>
    ''' Climbs four folders from the test output folder to the site's src folder, where the stub
    ''' service writes App_Data/StopPaymentRequests.xml. The tests only find saved requests if the
    ''' started site is served from that folder.
    ''' </summary>
    Private Shared ReadOnly SavedRequests As String = Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "src", "App_Data", "StopPaymentRequests.xml")

    ''' <summary>
    ''' Gives a number from 1 to Integer.MaxValue - 1, since the upper bound is exclusive. Each
    ''' run's request therefore almost never matches one saved before, which the stub would refuse
    ''' as a duplicate of the same account and cheque number.
    ''' </summary>
    Friend Shared Function NewChequeNumber() As String
        Return Random.Shared.Next(1, Integer.MaxValue).ToString()
    End Function

    Friend Shared Function SavedRequest(chequeNumber As String) As XElement
        ' Single throws when no saved request has this cheque number, or more than one does, so a
        ' submit that saved nothing fails the test here.
        Return XDocument.Load(SavedRequests).Descendants("Request").Single(Function(r) r.Element("ChequeNumber").Value = chequeNumber)
    End Function

    <Fact>
    Public Sub OpenListsTheAccountsAndSelectsTheFirst()
        Dim browser As New Browser()
        Assert.Equal(5, browser.Names("uxselectrdo").Count)
        ' The $ is escaped because Input puts the id into a regular expression; ctl02 is the
        ' naming container of the first row.
        Assert.Contains("checked=""checked""", browser.Input("ctl02\$uxselectrdo"))
        Assert.Equal("SB/101", browser.Shown("uxAccountNumberForDisplay"))
        ' The invariant culture reads the box month first, so the default date must be written
        ' that way.
        Assert.Equal(Date.Today, Date.Parse(browser.Value("uxDate"), CultureInfo.InvariantCulture))
        Assert.DoesNotContain("disabled", browser.Input("uxStopSubmit"))
        ' Shown gives "" both when the message box has no text and when it is not rendered.
        Assert.Equal("", browser.Shown("uxMessageBox"))
    End Sub

    <Fact>
    Public Sub SelectingAnAccountShowsItAndRequestsGoToIt()
        Dim browser As New Browser()
        ' Index 3 is the fourth radio name on the page, expected to be account CA/102.
        browser.SelectAccount(3)
        Assert.Equal("CA/102", browser.Shown("uxAccountNumberForDisplay"))
        Assert.DoesNotContain("disabled", browser.Input("uxStopSubmit"))
        Dim cheque = NewChequeNumber()
        ' Arguments after the button id are id and text pairs; the date is left at its default.
        browser.Click("uxStopSubmit", "uxChequeNumber", cheque, "uxPartyName", "R. Menon", "uxChequeAmount", "99", "uxRemarks", "Lost")
        Dim saved = SavedRequest(cheque)
        Assert.Equal("102", saved.Element("AccountId").Value)
        ' Both values must be the selected account's, which shows the selection carries through to
        ' the submit.
        Assert.Equal("11", saved.Element("KioskId").Value)
    End Sub

    <Fact>
    Public Sub SubmitSavesTheRequestOnceAndClearsTheForm()
        Dim browser As New Browser()
        Dim cheque = NewChequeNumber()
        Dim typed = {"uxChequeNumber", cheque, "uxPartyName", "A. Pillai", "uxChequeAmount", "1250.75", "uxRemarks", "Cheque lost in transit"}
        browser.Click("uxStopSubmit", typed)
        ' Reads the id from the success message, so "your Request ID is [ 7 ]" gives "7", which
        ' must match the saved row.
        Dim requestId = Regex.Match(browser.Shown("uxMessageBox"), "your Request ID is \[ (\d+) \]").Groups(1).Value
        Dim saved = SavedRequest(cheque)
        Assert.Equal(requestId, saved.Element("RequestId").Value)
        ' UserId 1 is the help desk user the sign-in stub puts in the session.
        Assert.Equal({"101", "A. Pillai", "1250.75", "Cheque lost in transit", "1"},
                     {"AccountId", "Payee", "Amount", "Remarks", "UserId"}.Select(Function(name) saved.Element(name).Value))
        ' Parsed as a DateTimeOffset so a written time zone offset does not break the parse; only
        ' the date part is compared.
        Assert.Equal(Date.Today, DateTimeOffset.Parse(saved.Element("ChequeDate").Value).Date)
        ' Joining the four values checks in one assertion that every field was emptied.
        Assert.Equal("", browser.Value("uxChequeNumber") & browser.Value("uxPartyName") & browser.Value("uxChequeAmount") & browser.Value("uxRemarks"))

        ' The same account and cheque number a second time must be refused; the stub returns 0 for
        ' that pair.
        browser.Click("uxStopSubmit", typed)
        Assert.Equal("Request already submitted.", browser.Shown("uxMessageBox"))
    End Sub

    <Fact>
    Public Sub CancelClearsTheFormAndHidesTheMessage()
        Dim browser As New Browser()
        ' Cheque number 0 fails the submit checks, so this only fills the fields and puts a
        ' message up for Cancel to clear.
        browser.Click("uxStopSubmit", "uxChequeNumber", "0", "uxDate", "01/02/2025", "uxPartyName", "X", "uxChequeAmount", "5", "uxRemarks", "Y")
        Assert.NotEqual("", browser.Shown("uxMessageBox"))
        browser.Click("uxCancel")
        Assert.Equal("", browser.Value("uxChequeNumber") & browser.Value("uxPartyName") & browser.Value("uxChequeAmount") & browser.Value("uxRemarks"))
        ' Cancel must put the date back to today even though 01/02/2025 was typed.
        Assert.Equal(Date.Today, Date.Parse(browser.Value("uxDate"), CultureInfo.InvariantCulture))
        Assert.Equal("", browser.Shown("uxMessageBox"))
    End Sub

    <Fact>
    Public Sub PagerShowsTheRestOfTheAccountsWithoutTheFdAccount()
        Dim browser As New Browser()
        Assert.DoesNotContain("011-FD-0000103", browser.Page)
        ' Posting back with the grid's name as target and Page$2 as argument is what a pager link
        ' sends to move to page two.
        browser.PostBack(browser.Names("uxstoppaymentGrid")(0), "Page$2")
        ' Two rows here and five on page one make seven listed accounts, none of them the FD
        ' account.
        Assert.Equal(2, browser.Names("uxselectrdo").Count)
        Assert.Contains("012-CC-0000104", browser.Page)
        Assert.Contains("013-CC-0000108", browser.Page)
        Assert.DoesNotContain("011-SB-0000101", browser.Page)
        Assert.DoesNotContain("011-FD-0000103", browser.Page)
        ' Changing page is expected to select that page's first account.
        Assert.Equal("CC/104", browser.Shown("uxAccountNumberForDisplay"))

        Dim cheque = NewChequeNumber()
        browser.Click("uxStopSubmit", "uxChequeNumber", cheque, "uxPartyName", "P. Nair", "uxChequeAmount", "10", "uxRemarks", "Lost")
        Dim saved = SavedRequest(cheque)
        Assert.Equal({"104", "12"}, {saved.Element("AccountId").Value, saved.Element("KioskId").Value})
    End Sub

    <Fact>
    Public Sub BalanceShowsWithItsSignAndHidesAgain()
        Dim browser As New Browser()
        browser.PostBack(browser.Names("ctl05\$uxShowBalance")(0))
        ' The link text becomes the balance with Dr or Cr and a trailing space. Shown finds the
        ' link by its rendered id, where the name's $ becomes _.
        Assert.Equal("1500.50 Dr ", browser.Shown("ctl05_uxShowBalance"))
        browser.PostBack(browser.Names("ctl02\$uxShowBalance")(0))
        Assert.Equal("250.00 Cr ", browser.Shown("ctl02_uxShowBalance"))
        ' Hiding the balance for ctl05 must leave the one for ctl02 shown, so each row keeps its
        ' own state across postbacks.
        browser.PostBack(browser.Names("ctl05\$uxHideBalance")(0))
        Assert.Equal("Show Balance", browser.Shown("ctl05_uxShowBalance"))
        Assert.Equal("", browser.Shown("ctl05_uxHideBalance"))
        Assert.Equal("250.00 Cr ", browser.Shown("ctl02_uxShowBalance"))
    End Sub
End Class

''' <summary>
''' The rules the jobs rest on: the submit checks and the accounts a customer may use.
''' </summary>
Public Class StopPaymentRequestRules
    <Fact>
    Public Sub EmptyFieldsAreRefusedEachWithItsMessage()
        Dim browser As New Browser()
        browser.Click("uxStopSubmit")
        ' With every field empty, one message lists each missing field in form order, each
        ' followed by " <br>".
        Assert.Equal("Enter Cheque Number <br>Enter Cheque Issued to <br>Enter Cheque Amount <br>Enter Remarks <br>", browser.Shown("uxMessageBox"))
        browser.Click("uxStopSubmit", "uxChequeNumber", "7", "uxRemarks", "Stolen")
        ' Filled fields drop out of the list, and the rest keep their order.
        Assert.Equal("Enter Cheque Issued to <br>Enter Cheque Amount <br>", browser.Shown("uxMessageBox"))
    End Sub

    <Fact>
    Public Sub ChequeNumberZeroIsRefused()
        Dim browser As New Browser()
        browser.Click("uxStopSubmit", "uxChequeNumber", "0", "uxPartyName", "X", "uxChequeAmount", "5", "uxRemarks", "Y")
        Assert.Equal("Cheque Number should be greator than 0.", browser.Shown("uxMessageBox"))
    End Sub

    <Fact>
    Public Sub CustomerWithoutSbCaCcAccountsIsToldSo()
        ' The sign-in stub reads the customer query value only on a new session, so a fresh
        ' Browser is needed for customer 2.
        Dim browser As New Browser("?customer=2")
        Assert.Empty(browser.Names("uxselectrdo"))
        Assert.Equal("SB/CA/CC type of accounts required for Stop Payment Request.", browser.Shown("uxMessageBox"))
    End Sub
End Class
