Public Class MoneyTransferTests

    <Fact>
    Public Sub SignedInPageShowsTheCustomersAccountsBranchesAndBanks()
        Dim browser As New Browser
        ' Customer 2's default account is 203, the last of its accounts; 201 is row 0 and 202 has head 78.
        browser.Open("SignIn.ashx?CustomerId=2")
        Assert.Equal("002100000000203", browser.Value("uxInterAccNo"))
        Assert.Equal({"Select", "Alpha Cooperative Bank", "Citizens Bank", "Union Bank"}, browser.Options("uxBank"))
        Assert.Empty(browser.Options("uxBranch"))

        browser.PostBack("uxRadio", "1")
        Assert.Equal("002100000000203", browser.Value("uxAccountNumber"))
        Assert.Equal({"Select Branch", "Main Branch", "City Branch"}, browser.Options("uxBranch"))
        Assert.Equal({"Select", "CA-002200000000201", "RD-002780000000202"}, browser.Options("uxBenAccNo"))
        Assert.Empty(browser.Options("uxBank"))
    End Sub

    <Fact>
    Public Sub PageWithNoSignInShowsTheErrorInAMessageBox()
        Dim html As String = New Browser().Open("MoneyTransfer.aspx")
        Assert.Matches("alert\(""Object reference not set[^""]*""\);", html)
    End Sub
End Class
