Option Strict On
Option Explicit On

Imports System.Runtime.CompilerServices
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    <CompilerGlobalScope()>
    Public Class moneytransfer_aspx
        Inherits Global.MoneyTransfer

        Private Shared initialized As Boolean
        Private Shared stringResource As Object
        Private Shared fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/MoneyTransfer.aspx"
            If Not initialized Then
                stringResource = Me.ReadStringResource()
                Dim dependencies(7) As String
                dependencies(0) = "~/MoneyTransfer.aspx"
                dependencies(1) = "~/HelpDesk.master"
                dependencies(2) = "~/HelpDesk.master.vb"
                dependencies(3) = "~/UserControls/HorizontalMenu.ascx"
                dependencies(4) = "~/UserControls/HorizontalMenu.ascx.vb"
                dependencies(5) = "~/UserControls/VerticalMenu.ascx"
                dependencies(6) = "~/UserControls/VerticalMenu.ascx.vb"
                dependencies(7) = "~/MoneyTransfer.aspx.vb"
                fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                initialized = True
            End If
            Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function BuildInterBankItem() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Selected = True
            item.Text = "InterBank Fund Transfer"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildIntraBankItem() As ListItem
            Dim item As New ListItem()
            item.Value = "1"
            item.Text = "IntraBank Fund Transfer"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub BuildRadioItems(ByVal items As ListItemCollection)
            Dim interItem As ListItem = BuildInterBankItem()
            items.Add(interItem)
            Dim intraItem As ListItem = BuildIntraBankItem()
            items.Add(intraItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function BuildRadio() As RadioButtonList
            Dim radio As New RadioButtonList()
            uxRadio = radio
            radio.TemplateControl = Me
            radio.ApplyStyleSheetSkin(Me)
            radio.ID = "uxRadio"
            radio.AutoPostBack = True
            radio.RepeatColumns = 2
            BuildRadioItems(radio.Items)
            Return radio
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildInterAccNo() As TextBox
            Dim textBox As New TextBox()
            uxInterAccNo = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "uxInterAccNo"
            textBox.Width = New Unit(300.0R, UnitType.Pixel)
            textBox.MaxLength = 15
            textBox.Enabled = False
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildBankSelectItem() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Text = "Select"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub BuildBankItems(ByVal items As ListItemCollection)
            Dim selectItem As ListItem = BuildBankSelectItem()
            items.Add(selectItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function BuildBank() As DropDownList
            Dim list As New DropDownList()
            uxBank = list
            list.ApplyStyleSheetSkin(Me)
            list.ID = "uxBank"
            list.DataTextField = "BankName"
            list.AppendDataBoundItems = True
            BuildBankItems(list.Items)
            Return list
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildIfscCode() As TextBox
            Dim textBox As New TextBox()
            uxIfscCode = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "uxIfscCode"
            textBox.MaxLength = 11
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildInterBenAccNo() As TextBox
            Dim textBox As New TextBox()
            uxInterBenAccNo = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "uxInterBenAccNo"
            textBox.Width = New Unit(300.0R, UnitType.Pixel)
            textBox.MaxLength = 15
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildInterAmount() As TextBox
            Dim textBox As New TextBox()
            uxInterAmount = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "uxInterAmount"
            DirectCast(textBox, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
            textBox.Width = New Unit(300.0R, UnitType.Pixel)
            textBox.MaxLength = 15
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildInterRemark() As TextBox
            Dim textBox As New TextBox()
            uxInterRemark = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "uxInterRemark"
            textBox.Width = New Unit(300.0R, UnitType.Pixel)
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildSaveInter() As Button
            Dim button As New Button()
            uxSaveInter = button
            button.ApplyStyleSheetSkin(Me)
            button.CssClass = "submit"
            button.ID = "uxSaveInter"
            button.Text = "Transfer"
            button.CausesValidation = False
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildCancelInter() As Button
            Dim button As New Button()
            uxCancelInter = button
            button.ApplyStyleSheetSkin(Me)
            button.CssClass = "submit"
            button.ID = "uxCancelInter"
            button.Text = "Cancel"
            button.CausesValidation = False
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildViewInterbank() As View
            Dim view As New View()
            uxViewInterbank = view
            view.ID = "uxViewInterbank"
            Dim accNo As TextBox
            Dim bank As DropDownList
            Dim ifscCode, benAccNo, amount, remark As TextBox
            Dim save, cancel As Button
            Dim parser As IParserAccessor = view
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf &
                "            <table width=""100%;"">" & vbCrLf &
                "                <tr class=""bg2"">" & vbCrLf &
                "                    <td class=""bold"">" & vbCrLf &
                "                        Account Number:" & vbCrLf &
                "                    </td>" & vbCrLf &
                "                    <td>" & vbCrLf &
                "                        "))
            accNo = BuildInterAccNo()
            parser.AddParsedSubObject(accNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    </td>" & vbCrLf &
                "                </tr>" & vbCrLf &
                "                <tr class=""bg1"">" & vbCrLf &
                "                    <td class=""bold"">" & vbCrLf &
                "                        Bank Name:" & vbCrLf &
                "                    </td>" & vbCrLf &
                "                    <td>" & vbCrLf &
                "                        "))
            bank = BuildBank()
            parser.AddParsedSubObject(bank)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    </td>" & vbCrLf &
                "                </tr>" & vbCrLf &
                "                <tr class=""bg2"">" & vbCrLf &
                "                    <td class=""bold"">" & vbCrLf &
                "                        IFSC Code:" & vbCrLf &
                "                    </td>" & vbCrLf &
                "                    <td>" & vbCrLf &
                "                        "))
            ifscCode = BuildIfscCode()
            parser.AddParsedSubObject(ifscCode)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 277, True))
            benAccNo = BuildInterBenAccNo()
            parser.AddParsedSubObject(benAccNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    </td>" & vbCrLf &
                "                </tr>" & vbCrLf &
                "                <tr class=""bg2"">" & vbCrLf &
                "                    <td class=""bold"">" & vbCrLf &
                "                        Amount:" & vbCrLf &
                "                    </td>" & vbCrLf &
                "                    <td>" & vbCrLf &
                "                        "))
            amount = BuildInterAmount()
            parser.AddParsedSubObject(amount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    </td>" & vbCrLf &
                "                </tr>" & vbCrLf &
                "                <tr class=""bg1"">" & vbCrLf &
                "                    <td class=""bold"">" & vbCrLf &
                "                        Remarks:" & vbCrLf &
                "                    </td>" & vbCrLf &
                "                    <td>" & vbCrLf &
                "                        "))
            remark = BuildInterRemark()
            parser.AddParsedSubObject(remark)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    </td>" & vbCrLf &
                "                </tr>" & vbCrLf &
                "                <tr class=""bg2"">" & vbCrLf &
                "                    <td colspan=""2"" align=""right"">" & vbCrLf &
                "                        "))
            save = BuildSaveInter()
            parser.AddParsedSubObject(save)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            cancel = BuildCancelInter()
            parser.AddParsedSubObject(cancel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    </td>" & vbCrLf &
                "                </tr>" & vbCrLf &
                "            </table>" & vbCrLf &
                "            </div>" & vbCrLf &
                "        "))
            Return view
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildReqAccountNumber() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            uxReqAccountNumber = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "uxReqAccountNumber"
            validator.ControlToValidate = "uxAccountNumber"
            validator.ErrorMessage = "*"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildAccountNumber() As TextBox
            Dim textBox As New TextBox()
            uxAccountNumber = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "uxAccountNumber"
            textBox.Width = New Unit(300.0R, UnitType.Pixel)
            textBox.MaxLength = 15
            textBox.Enabled = False
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildBranchSelectItem() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Text = "Select Branch"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub BuildBranchItems(ByVal items As ListItemCollection)
            Dim selectItem As ListItem = BuildBranchSelectItem()
            items.Add(selectItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function BuildBranch() As DropDownList
            Dim list As New DropDownList()
            uxBranch = list
            list.ApplyStyleSheetSkin(Me)
            list.ID = "uxBranch"
            list.DataValueField = "orgelementId"
            list.DataTextField = "Name"
            list.AppendDataBoundItems = True
            BuildBranchItems(list.Items)
            Return list
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildBenAccNoSelectItem() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Text = "Select"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub BuildBenAccNoItems(ByVal items As ListItemCollection)
            Dim selectItem As ListItem = BuildBenAccNoSelectItem()
            items.Add(selectItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function BuildBenAccNo() As DropDownList
            Dim list As New DropDownList()
            uxBenAccNo = list
            list.ApplyStyleSheetSkin(Me)
            list.ID = "uxBenAccNo"
            list.DataValueField = "AccountId"
            list.Width = New Unit(300.0R, UnitType.Pixel)
            list.DataTextField = "AccountNumberWithHead"
            list.AutoPostBack = True
            list.AppendDataBoundItems = True
            BuildBenAccNoItems(list.Items)
            Return list
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildReqAmount() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            uxReqAmount = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "uxReqAmount"
            validator.ControlToValidate = "uxAmount"
            validator.ErrorMessage = "*"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildAmount() As TextBox
            Dim textBox As New TextBox()
            uxAmount = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "uxAmount"
            DirectCast(textBox, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
            textBox.Width = New Unit(300.0R, UnitType.Pixel)
            textBox.MaxLength = 15
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildRemarks() As TextBox
            Dim textBox As New TextBox()
            uxRemarks = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "uxRemarks"
            textBox.Width = New Unit(300.0R, UnitType.Pixel)
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildSave() As Button
            Dim button As New Button()
            uxSave = button
            button.ApplyStyleSheetSkin(Me)
            button.CssClass = "submit"
            button.ID = "uxSave"
            button.Text = "Transfer"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildAddBen() As Button
            Dim button As New Button()
            uxAddBen = button
            button.ApplyStyleSheetSkin(Me)
            button.CssClass = "submit"
            button.ID = "uxAddBen"
            button.Text = "Add Beneficiary"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildCancel() As Button
            Dim button As New Button()
            uxCancel = button
            button.ApplyStyleSheetSkin(Me)
            button.CssClass = "submit"
            button.ID = "uxCancel"
            button.Text = "Cancel"
            button.CausesValidation = False
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildViewIntrabank() As View
            Dim view As New View()
            uxViewIntrabank = view
            view.ID = "uxViewIntrabank"
            Dim reqAccountNumber As RequiredFieldValidator
            Dim cancel As Button
            Dim accountNumber As TextBox
            Dim branch, benAccNo As DropDownList
            Dim reqAmount As RequiredFieldValidator
            Dim amount, remarks As TextBox
            Dim save, addBen As Button
            Dim parser As IParserAccessor = view
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "            <div>" & vbCrLf &
                "                <table width=""100%;"">" & vbCrLf &
                "                    <tr class=""bg1"">" & vbCrLf &
                "                        <td class=""bold"">" & vbCrLf &
                "                            Account Number:" & vbCrLf &
                "                            "))
            reqAccountNumber = BuildReqAccountNumber()
            parser.AddParsedSubObject(reqAccountNumber)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                        </td>" & vbCrLf &
                "                        <td>" & vbCrLf &
                "                            "))
            accountNumber = BuildAccountNumber()
            parser.AddParsedSubObject(accountNumber)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(277, 288, True))
            branch = BuildBranch()
            parser.AddParsedSubObject(branch)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(565, 373, True))
            benAccNo = BuildBenAccNo()
            parser.AddParsedSubObject(benAccNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                        </td>" & vbCrLf &
                "                    </tr>" & vbCrLf &
                "                    <tr class=""bg2"">" & vbCrLf &
                "                        <td class=""bold"">" & vbCrLf &
                "                            Amount:" & vbCrLf &
                "                            "))
            reqAmount = BuildReqAmount()
            parser.AddParsedSubObject(reqAmount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                        </td>" & vbCrLf &
                "                        <td>" & vbCrLf &
                "                            "))
            amount = BuildAmount()
            parser.AddParsedSubObject(amount)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(938, 268, True))
            remarks = BuildRemarks()
            parser.AddParsedSubObject(remarks)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                        </td>" & vbCrLf &
                "                    </tr>" & vbCrLf &
                "                    <tr>" & vbCrLf &
                "                        <td colspan=""2"" align=""right"">" & vbCrLf &
                "                            "))
            save = BuildSave()
            parser.AddParsedSubObject(save)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            addBen = BuildAddBen()
            parser.AddParsedSubObject(addBen)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            cancel = BuildCancel()
            parser.AddParsedSubObject(cancel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                        </td>" & vbCrLf &
                "                    </tr>" & vbCrLf &
                "                </table>" & vbCrLf &
                "            </div>" & vbCrLf &
                "        "))
            Return view
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildMultiview() As MultiView
            Dim multiView As New MultiView()
            uxMultiview = multiView
            multiView.TemplateControl = Me
            multiView.ID = "uxMultiview"
            Dim interbankView, intrabankView As View
            Dim parser As IParserAccessor = multiView
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            interbankView = BuildViewInterbank()
            parser.AddParsedSubObject(interbankView)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            intrabankView = BuildViewIntrabank()
            parser.AddParsedSubObject(intrabankView)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return multiView
        End Function

        <DebuggerNonUserCode()>
        Private Sub BuildContent1(ByVal container As Control)
            Dim radio As RadioButtonList
            Dim multiView As MultiView
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1206, 592, True))
            radio = BuildRadio()
            parser.AddParsedSubObject(radio)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "            </td>" & vbCrLf &
                "        </tr>" & vbCrLf &
                "    </table>" & vbCrLf &
                "    "))
            multiView = BuildMultiview()
            parser.AddParsedSubObject(multiView)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub BuildControlTree(ByVal page As moneytransfer_aspx)
            page.MasterPageFile = "~/HelpDesk.master"
            page.Title = "Untitled Page"
            page.Theme = "bank_theme1"
            InitializeCulture()
            AddContentTemplate("CPH_HelpDesk", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildContent1)))
            Dim parser As IParserAccessor = page
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(stringResource, 0)
            BuildControlTree(Me)
            AddWrappedFileDependencies(fileDependencies)
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 532120810
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
