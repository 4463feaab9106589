''' <summary>
''' The jobs of DepositeAccountRequest.aspx, driven over HTTP on the running site. User 101 holds two
''' checking accounts in USD (1), one in EUR (2) and none in GBP (3); user 102 holds one in USD.
''' </summary>
Public Class DepositeAccountRequestTests

    ''' <summary>An account of the customer's that no other test sends a request for.</summary>
    Private Shared Function NewAccountId() As Integer
        Return Math.Abs(Guid.NewGuid().GetHashCode())
    End Function

    <Fact>
    Public Sub OpenTheFormFillsTheListsAfterSelect()
        ' Signs in as user 101 under the default account 1, and the page's first response becomes
        ' Html.
        Dim page As New Browser("101")

        ' The placeholder comes first, then the types in the order the service returns them.
        Assert.Equal({"Select", "Fixed Deposit", "Savings Account", "Current Account", "Recurring Deposit"}, page.Options("uxDepositeType"))
        Assert.Equal({"Select", "USD", "EUR", "GBP"}, page.Options("uxCurrencyType"))
        Assert.True(page.Rendered("uxSave") AndAlso page.Rendered("uxCancel"))
        ' A new request offers only Save and Cancel.
        Assert.False(page.Rendered("uxUpdate") OrElse page.Rendered("uxDelete"))
        Assert.Empty(page.Alerts())
        ' The frequency list is filled on the first request too; its row shows only for 78 and 79.
        page.Choose("uxDepositeType", "78")
        Assert.Equal({"Select", "Monthly", "Quarterly", "Yearly"}, page.Options("uxAccStatementFrequency"))
    End Sub

    <Fact>
    Public Sub ChooseADepositTypeShowsItsRows()
        Dim page As New Browser("101")
        Dim rows As String() = {"uxLinkCheckingAccount", "uxPeriodInMonths", "uxDepositAmount", "uxAccStatementFrequency", "uxChequeBookrequired"}

        page.Choose("uxDepositeType", "75")
        ' Select keeps the order of rows: type 75 shows the link account, period and amount, and
        ' 78 shows frequency and cheque book.
        Assert.Equal({True, True, True, False, False}, rows.Select(AddressOf page.Rendered))
        page.Choose("uxDepositeType", "78")
        Assert.Equal({False, False, False, True, True}, rows.Select(AddressOf page.Rendered))
        page.Choose("uxDepositeType", "80")
        ' Type 80 shows none of these rows.
        Assert.Equal({False, False, False, False, False}, rows.Select(AddressOf page.Rendered))
    End Sub

    <Fact>
    Public Sub ChooseACurrencyListsTheUsersCheckingAccountsInIt()
        Dim page As New Browser("101")
        page.Choose("uxDepositeType", "75")

        page.Choose("uxCurrencyType", "1")
        ' This placeholder is lower-case, unlike the other lists, and only user 101's USD accounts
        ' follow it.
        Assert.Equal({"select", "CHK-101-USD-01", "CHK-101-USD-02"}, page.Options("uxLinkCheckingAccount"))
        page.Choose("uxCurrencyType", "3")
        ' GBP has no accounts for this user, so the service returns an empty table and only the
        ' placeholder is left.
        Assert.Equal({"select"}, page.Options("uxLinkCheckingAccount"))
    End Sub

    <Fact>
    Public Sub ChangingTheCurrencyDropsTheAccountsOfTheOneBefore()
        Dim page As New Browser("101")
        page.Choose("uxDepositeType", "75")

        page.Choose("uxCurrencyType", "1")
        page.Choose("uxCurrencyType", "2")
        ' The list is rebuilt for the new currency, not added to, so the USD accounts are gone.
        Assert.Equal({"select", "CHK-101-EUR-01"}, page.Options("uxLinkCheckingAccount"))
        page.Choose("uxCurrencyType", "0")
        Assert.Equal({"select"}, page.Options("uxLinkCheckingAccount"))
    End Sub

    <Fact>
    Public Sub SubmitSendsTheRequestOnceAndResetsTheForm()
        ' User 102 with a fresh account, so the first save must be accepted.
        Dim page As New Browser("102", NewAccountId())
        page.Choose("uxDepositeType", "75")
        page.Choose("uxCurrencyType", "1")

        page.SetValue("uxLinkCheckingAccount", "5004")
        page.SetValue("uxPeriodInMonths", "12")
        page.SetValue("uxDepositAmount", "2500")
        page.Click("uxSave")
        Dim accepted As String() = page.Alerts()
        Assert.Single(accepted)
        ' The id is 1 or more with no leading zero, and the message ends with a space.
        Assert.Matches("^Application Accepted Successfully and your Request Id is [1-9][0-9]* $", accepted(0))
        Assert.Equal({"0", "0", "0"}, {page.Selected("uxDepositeType"), page.Selected("uxCurrencyType"), page.Selected("uxLinkCheckingAccount")})
        Assert.Contains("name=""ctl00$CPH_HelpDesk$uxPeriodInMonths""", page.Html)
        ' The period box is still rendered but has lost its value, 12.
        Assert.DoesNotContain("value=""12""", page.Html)

        ' The type is not posted by itself; it goes to the server with the currency postback,
        ' whose form carries the pending change.
        page.SetValue("uxDepositeType", "75")
        page.Choose("uxCurrencyType", "1")
        page.SetValue("uxLinkCheckingAccount", "5004")
        page.SetValue("uxPeriodInMonths", "6")
        page.SetValue("uxDepositAmount", "100")
        page.Click("uxSave")
        ' Same account and type 75, so it is refused even though the period and amount differ.
        Assert.Equal({"Deposit Account Request already in process."}, page.Alerts())
    End Sub

    <Fact>
    Public Sub CancelResetsTheForm()
        Dim page As New Browser("101")
        page.Choose("uxDepositeType", "78")

        page.SetValue("uxCurrencyType", "2")
        page.SetValue("uxAccStatementFrequency", "2")
        page.SetValue("uxChequeBookrequired", "on")
        page.SetValue("uxRemarks", "For the new branch")
        page.Click("uxCancel")
        Assert.Equal({"0", "0", "0"}, {page.Selected("uxDepositeType"), page.Selected("uxCurrencyType"), page.Selected("uxAccStatementFrequency")})
        Assert.DoesNotContain("checked=""checked""", page.Html)
        Assert.DoesNotContain("For the new branch", page.Html)
        Assert.Empty(page.Alerts())
    End Sub

    ''' <summary>
    ''' Each missing value shows its message alone, so nothing is sent: a request sent would show its
    ''' number or "already in process" too.
    ''' </summary>
    <Theory>
    <InlineData("0", "0", "", "", "", "", "Select Deposit Type")>
    <InlineData("80", "0", "", "", "", "", "Select Currency")>
    <InlineData("78", "1", "0", "", "", "", "Select Account Statement Frequency")>
    <InlineData("75", "1", "", "0", "12", "2500", "Select Link Checking Account")>
    <InlineData("75", "1", "", "5001", "", "2500", "Select Period in Months")>
    <InlineData("75", "1", "", "5001", "12", "", "Select Deposit Amount")>
    Public Sub SubmitWithAValueMissingShowsItsMessageAndSendsNothing(depositeType As String, currency As String, frequency As String, linkAccount As String, period As String, amount As String, message As String)
        ' With a fresh account, a request that got through would show its number, so a lone
        ' message proves nothing was sent.
        Dim page As New Browser("101", NewAccountId())
        page.Choose("uxDepositeType", depositeType)
        page.Choose("uxCurrencyType", currency)

        ' An empty string leaves the list as the server rendered it.
        If frequency <> "" Then page.SetValue("uxAccStatementFrequency", frequency)
        If linkAccount <> "" Then page.SetValue("uxLinkCheckingAccount", linkAccount)
        ' The period and amount boxes exist only for type 75.
        If depositeType = "75" Then
            page.SetValue("uxPeriodInMonths", period)
            page.SetValue("uxDepositAmount", amount)
        End If
        page.Click("uxSave")
        Assert.Equal({message}, page.Alerts())
    End Sub

End Class
