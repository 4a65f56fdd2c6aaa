' Stand-in for the help desk's sign-in, which this project does not hold. SignIn.ashx?CustomerId=N
' reads that customer's accounts from the stand-in table stub_CustomerAccount (stubs/accounts.sql)
' into Session("HelpDesk_AccountList"), as the sign-in leaves it for the pages, and opens
' MoneyTransfer.aspx. Tables(0): the default account's AccountId; Tables(1): all the accounts.
Public Class SignIn
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim accounts As New DataSet
        Using adapter As New MySqlDataAdapter(
            "SELECT AccountId FROM stub_CustomerAccount WHERE CustomerId = @CustomerId AND IsDefault = 1;" &
            "SELECT AccountId, HeadId, FullAccountNumber, AccountNumberWithHead FROM stub_CustomerAccount" &
            " WHERE CustomerId = @CustomerId ORDER BY AccountId",
            ConfigurationManager.ConnectionStrings("AlvovanConnectionString").ConnectionString)
            adapter.SelectCommand.Parameters.AddWithValue("@CustomerId", context.Request.QueryString("CustomerId"))
            adapter.Fill(accounts)
        End Using
        context.Session("HelpDesk_AccountList") = accounts
        context.Response.Redirect("MoneyTransfer.aspx")
    End Sub
End Class
