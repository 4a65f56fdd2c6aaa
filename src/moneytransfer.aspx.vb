' Records a money transfer from the account held in Session, either within the bank (IntraBank
' view, to a listed beneficiary account at a chosen branch) or to another bank (InterBank view, by
' bank name and IFSC code). On the first request the page fills the branch, bank and beneficiary
' lists and the source account number. The radio list switches the MultiView, and one save handler
' writes a row to the transfer table that matches the active view. BindBranches caches branch
' connection-string names in Session, and GetConnectionStringNm reads them back when an IntraBank
' row is saved.
Imports System
Imports System.Data

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Pelravia

Public Class MoneyTransfer
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents uxRadio As Global.System.Web.UI.WebControls.RadioButtonList
    Protected WithEvents uxInterAccNo As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxBank As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents uxIfscCode As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxInterBenAccNo As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxInterAmount As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxInterRemark As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxSaveInter As Global.System.Web.UI.WebControls.Button
    Protected WithEvents uxCancelInter As Global.System.Web.UI.WebControls.Button
    Protected WithEvents uxViewInterbank As Global.System.Web.UI.WebControls.View
    Protected WithEvents uxReqAccountNumber As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents uxAccountNumber As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxBranch As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents uxBenAccNo As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents uxReqAmount As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents uxAmount As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxRemarks As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents uxAddBen As Global.System.Web.UI.WebControls.Button
    Protected WithEvents uxCancel As Global.System.Web.UI.WebControls.Button
    Protected WithEvents uxViewIntrabank As Global.System.Web.UI.WebControls.View
    Protected WithEvents uxMultiview As Global.System.Web.UI.WebControls.MultiView

    ''' <summary>
    ''' Shared, so one value serves every request and page instance; Page_Load reassigns it each
    ''' time before it is used.
    ''' </summary>
    Private Shared _connectionstringname As String

    Protected Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        Try


        Catch ex As Exception
            UserControls.MessageBox.Show(ex.Message)

        End Try
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            _connectionstringname = "AlvovanConnectionString"

            ' Set on every request, postbacks included, ahead of any data call the page makes.
            Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName = _connectionstringname

            ' Binding only on the first request lets view state restore the lists and the user's
            ' selections on postback; rebinding would reset them. SetAccountNumber and BindBenAcc
            ' need Session("HelpDesk_AccountList") to hold a DataSet with at least two tables, or
            ' they throw and the message box shows the error.
            If Page.IsPostBack = False Then
                uxMultiview.SetActiveView(uxViewInterbank)
                BindBranches()
                BindBank()
                SetAccountNumber()
                BindBenAcc()

            End If
        Catch ex As Exception
            UserControls.MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub BindBranches()
        Dim dsBranches As DataSet
        Try
            ' Two statements in one batch give two tables: Table 0 (id and name) feeds the
            ' dropdown, and Table 1 maps each orgelementId to a connection-string name. The whole
            ' DataSet stays in Session so GetConnectionStringNm can use it on later postbacks.
            dsBranches = AdDataAccessComponent.[Select]("SELECT orgelementId,Name FROM g_orgelement SELECT orgelementId,ConnectionStringName FROM b_ApplicationConfig")
            If dsBranches IsNot Nothing Then
                uxBranch.DataSource = dsBranches.Tables(0)
                uxBranch.DataBind()
                Session("BranchConnectionStrings") = dsBranches
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Resets amounts, remarks, IFSC code and beneficiary number so either form starts empty after
    ''' a save or cancel; both account-number boxes, the bank list and the beneficiary dropdown keep
    ''' their values.
    ''' </summary>
    Private Sub Clear()
        Try

            ''''''''''''''''''''''''           INTRABANK GROUP                      '''''''''''''''''''''''''''''
            uxAmount.Text = ""
            uxBranch.SelectedIndex = 0
            uxRemarks.Text = ""

            ''''''''''''''''''''''''           INTERBANK GROUP                      '''''''''''''''''''''''''''''

            uxIfscCode.Text = ""
            uxInterBenAccNo.Text = ""
            uxInterAmount.Text = ""


        Catch ex As Exception
            UserControls.MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both Save buttons, and SaveRecord picks the table by the active view, not
    ''' by which button was clicked. If SaveRecord throws, the success message and Clear are skipped
    ''' and the error text is shown, so the entered values stay for another try.
    ''' </summary>
    Protected Sub uxSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxSave.Click, uxSaveInter.Click
        Try
            SaveRecord()
            UserControls.MessageBox.Show("Amount transfer successful.")
            Clear()

        Catch ex As Exception
            UserControls.MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub SaveRecord()
        ' Left at its defaults for InterBank saves; only the IntraBank branch sets ConnectionInfo.
        Dim options As New AdDataAccessOptions
        Try
            ' An IntraBank transfer goes to the database of the chosen branch, an InterBank one to the
            ' page's own, which ConfigManager names.
            If uxMultiview.GetActiveView Is uxViewIntrabank Then
                ' The name comes from the branch selected in uxBranch; if that branch has no row
                ' in the cached map, an empty name is passed.
                options.ConnectionInfo = New AdConnectionInfo(GetConnectionStringNm())
                ' Values go in as parameters, not into the SQL text; Amount is passed as the raw
                ' text box string, not as a number.
                AdDataAccessComponent.ExecuteNonQuery("INSERT INTO b_IntraBankTransfer (FromAccountNumber, ToAccountId, Amount, Remarks) VALUES (@FromAccountNumber, @ToAccountId, @Amount, @Remarks)",
                    New Dictionary(Of String, Object) From {{"@FromAccountNumber", uxAccountNumber.Text}, {"@ToAccountId", uxBenAccNo.SelectedValue}, {"@Amount", uxAmount.Text}, {"@Remarks", uxRemarks.Text}}, options)
            Else
                AdDataAccessComponent.ExecuteNonQuery("INSERT INTO b_InterBankTransfer (FromAccountNumber, ToAccountNumber, BankName, IFSCCode, Amount, Remarks) VALUES (@FromAccountNumber, @ToAccountNumber, @BankName, @IFSCCode, @Amount, @Remarks)",
                    New Dictionary(Of String, Object) From {{"@FromAccountNumber", uxInterAccNo.Text}, {"@ToAccountNumber", uxInterBenAccNo.Text}, {"@BankName", uxBank.SelectedValue}, {"@IFSCCode", uxIfscCode.Text}, {"@Amount", uxInterAmount.Text}, {"@Remarks", uxInterRemark.Text}}, options)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub SetAccountNumber()
        Try
            Dim dsaccounts As DataSet
            dsaccounts = CType(Session("HelpDesk_AccountList"), DataSet)
            Dim defaultaccno As Integer
            ' The default AccountId is the first cell of the first table; an empty table or a
            ' missing session value throws here, and Page_Load shows the message.
            defaultaccno = CType(dsaccounts.Tables(0).Rows(0).Item(0), Integer)
            For Each dr As DataRow In dsaccounts.Tables(1).Rows
                ' The loop does not stop on a match, so if two rows share the AccountId the last
                ' one wins; with no match both account boxes keep their old text.
                If dr("AccountId") = defaultaccno Then
                    uxAccountNumber.Text = dr("FullAccountNumber")
                    uxInterAccNo.Text = dr("FullAccountNumber")
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Protected Sub uxCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCancel.Click, uxCancelInter.Click
        Try
            Clear()
        Catch ex As Exception
            UserControls.MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Function GetConnectionStringNm() As String
        Dim dsBranchesCSs As DataSet

        Try
            dsBranchesCSs = CType(Session("BranchConnectionStrings"), DataSet)
            ' SelectedValue must convert to Integer; an empty or non-numeric value throws, and
            ' uxSave_Click shows the message.
            Dim branchid As Integer = CType(uxBranch.SelectedValue, Integer)
            For Each DRow As DataRow In dsBranchesCSs.Tables(1).Rows
                ' Example: with branch 3 selected and Table 1 rows (2, ConnA) and (3, ConnB),
                ' ConnB is assigned to the function name and Exit Function returns it.
                If DRow("orgelementId") = branchid Then
                    GetConnectionStringNm = CType(DRow("ConnectionStringName"), String)
                    Exit Function
                End If
            Next
            Return ""

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Protected Sub uxRadio_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxRadio.SelectedIndexChanged
        Try
            ' Item 0 shows InterBank, which matches the view Page_Load shows first; any other
            ' index shows IntraBank. Errors here are swallowed, and the current view stays.
            If uxRadio.SelectedIndex = 0 Then
                uxMultiview.SetActiveView(uxViewInterbank)

            Else
                uxMultiview.SetActiveView(uxViewIntrabank)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BindBank()
        Dim dsbank As DataSet

        Try
            ' Unlike BindBranches, this query names its own connection string. DISTINCT with ORDER
            ' BY gives one entry per bank in alphabetical order, and binding a DataSet binds its
            ' first table.
            dsbank = AdDataAccessComponent.Select("SELECT DISTINCT BankName FROM g_IFSCcode ORDER BY Bankname", "BankHoConnectionString")
            uxBank.DataSource = dsbank
            uxBank.DataBind()
        Catch ex As Exception
            Throw ex

        End Try

    End Sub

    Private Sub BindBenAcc()
        Try
            Dim dsaccounts As DataSet = CType(Session("HelpDesk_AccountList"), DataSet)
            ' The copy takes the deletions, so the account list in Session keeps all its rows for
            ' SetAccountNumber on later loads.
            Dim dsclone As DataSet = dsaccounts.Copy
            Dim i As Integer = dsclone.Tables(1).Rows.Count - 1
            ' The walk goes backwards down to row 0, so every row is checked.
            While i >= 0
                ' Only rows whose second column equals 78 are kept. Delete can remove a row
                ' outright rather than mark it, and walking from the end keeps the indexes still
                ' to visit valid. Example: values 78, 12, 78 leave rows 0 and 2.
                If dsclone.Tables(1).Rows(i).Item(1) <> 78 Then dsclone.Tables(1).Rows(i).Delete()
                i -= 1
            End While
            ' Binding goes through the table's default view, which leaves out rows marked deleted,
            ' so only the kept rows appear.
            uxBenAccNo.DataSource = dsclone.Tables(1)
            uxBenAccNo.DataBind()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
