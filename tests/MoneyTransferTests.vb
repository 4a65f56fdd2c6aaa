''' <summary>
''' Runs the money transfer page end to end through Browser. Each test signs a customer in through
''' SignIn.ashx, which leaves the accounts in the session that Browser's cookies keep. It then posts
''' the page back with control values and checks the returned fields, lists and alert script. Saved
''' transfers are read back through Transfers.Rows by a fresh Guid remark, so rows from earlier runs
''' never match. A post needs a prior Open or PostBack, since PostBack resends the hidden fields of
''' the last answer.
''' </summary>
Public Class MoneyTransferTests

    <Fact>
    Public Sub SignedInPageShowsTheCustomersAccountsBranchesAndBanks()
        Dim browser As New Browser
        ' Customer 2's default account is 203, the last of its accounts; of them only 202 has head 78.
        browser.Open("SignIn.ashx?CustomerId=2")
        Assert.Equal("002100000000203", browser.Value("uxInterAccNo"))
        Assert.Equal({"Select", "Alpha Cooperative Bank", "Citizens Bank", "Union Bank"}, browser.Options("uxBank"))
        Assert.Empty(browser.Options("uxBranch"))

        ' Radio value 1 swaps the inter-bank view for the IntraBank one: the default account moves
        ' to uxAccountNumber, the branch list fills and the bank list empties.
        browser.PostBack("uxRadio", "1")
        Assert.Equal("002100000000203", browser.Value("uxAccountNumber"))
        Assert.Equal({"Select Branch", "Main Branch", "City Branch"}, browser.Options("uxBranch"))
        Assert.Equal({"Select", "RD-002780000000202"}, browser.Options("uxBenAccNo"))
        Assert.Empty(browser.Options("uxBank"))
    End Sub

    <Fact>
    Public Sub PageWithNoSignInShowsTheErrorInAMessageBox()
        ' With no sign-in the session holds no account list, and the resulting null reference
        ' error reaches the browser as the JavaScript alert that MessageBox.Show registers.
        Dim html As String = New Browser().Open("MoneyTransfer.aspx")
        Assert.Matches("alert\(""Object reference not set[^""]*""\);", html)
    End Sub

    ''' <summary>Signs customer 1 in (default account 101) and switches to the IntraBank view.</summary>
    Private Shared Function IntraBank() As Browser
        Dim browser As New Browser
        browser.Open("SignIn.ashx?CustomerId=1")
        browser.PostBack("uxRadio", "1")
        Return browser
    End Function

    <Fact>
    Public Sub IntraBankTransferIsWrittenToTheChosenBranchOnlyAndClearsTheForm()
        Dim remarks As String = Guid.NewGuid().ToString()
        Dim browser As Browser = IntraBank()
        ' Branch value 2 should send the row to the branch2 database alone; the last assertion
        ' checks that branch1 got nothing.
        browser.PostBack("uxBranch", "2", "uxBenAccNo", "104", "uxAmount", "250.50", "uxRemarks", remarks, "uxSave", "Transfer")

        Assert.Contains("alert(""Amount transfer successful."");", browser.Html)
        Assert.Equal("", browser.Value("uxAmount"))
        Assert.Equal("", browser.Value("uxRemarks"))
        Dim row As DataRow = Transfers.Rows("branch2", "b_IntraBankTransfer", remarks).Rows.Cast(Of DataRow).Single()
        ' The sender is account 101's full number, since customer 1's default account pays.
        Assert.Equal({"001010000000101", 104, 250.5D}, {row("FromAccountNumber"), row("ToAccountId"), row("Amount")})
        Assert.Equal(0, Transfers.Rows("branch1", "b_IntraBankTransfer", remarks).Rows.Count)
    End Sub

    <Fact>
    Public Sub IntraBankTransferWithNoBranchShowsTheErrorWritesNothingAndKeepsTheValues()
        Dim remarks As String = Guid.NewGuid().ToString()
        Dim browser As Browser = IntraBank()
        ' No uxBranch is posted, so the save fails, and the page must report it without clearing
        ' what was typed.
        browser.PostBack("uxBenAccNo", "104", "uxAmount", "250.50", "uxRemarks", remarks, "uxSave", "Transfer")

        Assert.Matches("alert\(""[^""]+""\);", browser.Html)
        Assert.DoesNotContain("Amount transfer successful.", browser.Html)
        Assert.Equal("250.50", browser.Value("uxAmount"))
        Assert.Equal(remarks, browser.Value("uxRemarks"))
        Assert.Equal(0, Transfers.Rows("branch1", "b_IntraBankTransfer", remarks).Rows.Count + Transfers.Rows("branch2", "b_IntraBankTransfer", remarks).Rows.Count)
    End Sub

    <Fact>
    Public Sub InterBankTransferIsWrittenToThePagesDatabaseWithTheBankAndIfscCode()
        Dim remarks As String = Guid.NewGuid().ToString()
        Dim browser As New Browser
        browser.Open("SignIn.ashx?CustomerId=2")
        ' The signed-in page opens on the inter-bank view, so its fields post without switching
        ' the radio first.
        browser.PostBack("uxBank", "Citizens Bank", "uxIfscCode", "CTZN0000202", "uxInterBenAccNo", "556677889900112",
                         "uxInterAmount", "1000", "uxInterRemark", remarks, "uxSaveInter", "Transfer")

        Assert.Contains("alert(""Amount transfer successful."");", browser.Html)
        Assert.Equal("", browser.Value("uxInterAmount"))
        ' Inter-bank rows go to the alvovan database rather than to a branch one.
        Dim row As DataRow = Transfers.Rows("alvovan", "b_InterBankTransfer", remarks).Rows.Cast(Of DataRow).Single()
        Assert.Equal({"002100000000203", "556677889900112", "Citizens Bank", "CTZN0000202", 1000D},
                     {row("FromAccountNumber"), row("ToAccountNumber"), row("BankName"), row("IFSCCode"), row("Amount")})
    End Sub

    <Fact>
    Public Sub CancelClearsTheFieldsOfEachView()
        Dim browser As Browser = IntraBank()
        browser.PostBack("uxAmount", "75", "uxRemarks", "gift", "uxCancel", "Cancel")
        Assert.Equal({"", ""}, {browser.Value("uxAmount"), browser.Value("uxRemarks")})

        ' Value 0 returns to the inter-bank view, whose own Cancel button clears its three fields.
        browser.PostBack("uxRadio", "0")
        browser.PostBack("uxIfscCode", "UNBK0000101", "uxInterBenAccNo", "556677889900112", "uxInterAmount", "75", "uxCancelInter", "Cancel")
        Assert.Equal({"", "", ""}, {browser.Value("uxIfscCode"), browser.Value("uxInterBenAccNo"), browser.Value("uxInterAmount")})
    End Sub
End Class
