<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChartOfAccounts
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Stored as c.DifferenceEnable by MapTheChart. In ChartLines the difference line has Nothing
    ''' in place of its check box, so Check All and Check None never change this box.
    ''' </summary>
    Friend WithEvents chkDifferenceEnable As CheckBox
    Friend WithEvents lblDescription3 As Label
    Friend WithEvents lblCredit3 As Label
    Friend WithEvents lblDebit3 As Label
    ''' <summary>
    ''' Second description of the Deposit1 bank line. It has no debit, credit or check box of its
    ''' own, so MapTheChart copies it separately from the MapLine calls. It stays enabled when only
    ''' gift cards are exported.
    ''' </summary>
    Friend WithEvents txtDeposit1Name2 As TextBox
    Friend WithEvents Label_Bank12 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents chkDoorDash As CheckBox
    Friend WithEvents txtDoorDashDebit As TextBox
    Friend WithEvents LabelDoorDash As Label
    Friend WithEvents txtDoorDashCredit As TextBox
    Friend WithEvents txtDoorDashDescription As TextBox
    Friend WithEvents chkInteracMobile As CheckBox
    Friend WithEvents txtInteracMobileDebit As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtInteracMobileCredit As TextBox
    Friend WithEvents txtInteracMobileDescription As TextBox
    ''' <summary>
    ''' Saved as c.chkGiftCardsOnly. GiftCardsOnlyOrNot reads it to decide which controls of the
    ''' sales group stay enabled. It is not in ChartLines, so Check All and Check None leave it
    ''' alone.
    ''' </summary>
    Friend WithEvents chkGiftCardsOnly As CheckBox
    ''' <summary>
    ''' The Visa, MasterCard and Amex Mobile variants have their own accounts, descriptions and
    ''' toggles, separate from the non-mobile lines. A change to one card line does not carry over
    ''' to its Mobile twin.
    ''' </summary>
    Friend WithEvents txtAmexCreditMobile As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtVisaCreditMobile As TextBox
    Friend WithEvents txtMasterCreditMobile As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtVisaNameMobile As TextBox
    Friend WithEvents chkVisaMobile As CheckBox
    Friend WithEvents txtVisaDebitMobile As TextBox
    Friend WithEvents txtMasterDebitMobile As TextBox
    Friend WithEvents txtAmexNameMobile As TextBox
    Friend WithEvents txtAmexDebitMobile As TextBox
    Friend WithEvents chkMasterCardMobile As CheckBox
    Friend WithEvents txtMasterNameMobile As TextBox
    Friend WithEvents chkAmexMobile As CheckBox
    ''' <summary>
    ''' The other-payments line follows the same four-control pattern (check, debit, credit, name)
    ''' as the card lines. MapTheChart maps it to the OtherPayments_ fields.
    ''' </summary>
    Friend WithEvents txtOtherPaymentsCredit As TextBox
    Friend WithEvents Label_OtherPayment As Label
    Friend WithEvents txtOtherPaymentsName As TextBox
    Friend WithEvents txtOtherPaymentsDebit As TextBox
    Friend WithEvents chkOtherPayments As CheckBox

    ''' <summary>
    ''' This field is Nothing until assigned. VB string concatenation treats Nothing as an empty
    ''' string, so using it before it is set adds no text rather than throwing.
    ''' </summary>
    Private msModuleName As String


    ''' <summary>
    ''' The chart currently shown. LoadTheChart replaces it, and cmdSave_Click fills it from the
    ''' controls before saving. The company and ID that get saved are therefore those set by the
    ''' most recent LoadTheChart. If the combo has no companies, it is never created; Save then
    ''' stops early because nothing is selected.
    ''' </summary>
    Private moChart As ChartOfAccount_struc

    ''' <summary>
    ''' The tool strip and Cancel button are translated by name because the loop below only handles
    ''' labels, check boxes and group boxes. Text boxes keep user data and are never translated.
    ''' Errors are logged here and not rethrown, so the form load goes on.
    ''' </summary>
    Private Sub TranslateThisForm()
        Try
            TranslateMyControl(ToolStrip1, Me)
            TranslateMyControl(cmdCancel, Me)
            For Each MyControl As Control In AllControls(Me)
                If TypeOf MyControl Is Label Or TypeOf MyControl Is CheckBox Or TypeOf MyControl Is GroupBox Then
                    TranslateMyControl(MyControl, Me)
                End If
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TranslateThisForm", ex.Message, Erl)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk that lists each control before its children and leaves out MyParent itself.
    ''' For example, a form holding a GroupBox with two labels gives {GroupBox, label1, label2}.
    ''' Tool strip items are not in any Controls collection, so they never appear here.
    ''' </summary>
    Private Function AllControls(ByVal MyParent As Control) As List(Of Control)
        Dim zzRet As New List(Of Control)
        For Each MyControl As Control In MyParent.Controls
            zzRet.Add(MyControl)
            zzRet.AddRange(AllControls(MyControl))
        Next
        Return zzRet
    End Function

    ''' <summary>
    ''' Translation runs first so that labels already hold translated text when the
    ''' default-description button copies them. Setting SelectedIndex does not raise DropDownClosed,
    ''' so the first chart is loaded by an explicit call. With no companies, the controls keep their
    ''' designer values.
    ''' </summary>
    Private Sub frmChartOfAccounts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            TranslateThisForm()
            LoadFormPosition(Me)
            PopulateCompanyComboBox(cboCompany)
            If cboCompany.Items.Count > 0 Then
                cboCompany.SelectedIndex = 0
                LoadTheChart()
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "frmChartOfAccounts_Load", ex.Message, Erl)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every close, including through cmdCancel, so the position is saved however the form
    ''' is left.
    ''' </summary>
    Private Sub frmChartOfAccounts_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormPosition(Me)
    End Sub

    ''' <summary>
    ''' Loads the chart of the company selected in the combo; a company without a chart shows empty
    ''' lines and gets a new chart (ID 0) on save.
    ''' </summary>
    Private Sub LoadTheChart()
        ' A fresh chart is created on each load so that values from the previously shown company
        ' are not kept in moChart. The company key is set before GetMyChartOfAccounts because that
        ' is the only value given to it. A Value that cannot convert to Long throws and is logged,
        ' and the form keeps its earlier contents.
        Try
            moChart = New ChartOfAccount_struc
            moChart.tblCompanies_ID = CLng(cboCompany.SelectedItem.Value)
            GetMyChartOfAccounts(moChart, True)
            MapTheChart(moChart, True)
            lblID.Text = moChart.ID
            lblStatus.Text = cboCompany.SelectedItem.ToString
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheChart", ex.Message, Erl)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every line between the chart and its controls: to the form when bToForm is set,
    ''' otherwise from the form into the chart.
    ''' </summary>
    Private Sub MapTheChart(ByRef c As ChartOfAccount_struc, ByVal bToForm As Boolean)
        ' Each call handles one independent line, so the order does not matter. A new line needs
        ' an entry here, one in ChartLines, and matching fields in ChartOfAccount_struc.
        MapLine(bToForm, chkCash, txtCashDebit, txtCashCredit, txtCashName, c.Cash_Check, c.Cash_Debit, c.Cash_Credit, c.Cash_Name)
        MapLine(bToForm, chkInterac, txtInteracDebit, txtInteracCredit, txtInteracName, c.Interac_Check, c.Interac_Debit, c.Interac_Credit, c.Interac_Name)
        MapLine(bToForm, chkInteracMobile, txtInteracMobileDebit, txtInteracMobileCredit, txtInteracMobileDescription, c.InteracMobile_Check, c.InteracMobile_Debit, c.InteracMobile_Credit, c.InteracMobile_Name)
        MapLine(bToForm, chkVisa, txtVisaDebit, txtVisaCredit, txtVisaName, c.Visa_Check, c.Visa_Debit, c.Visa_Credit, c.Visa_Name)
        MapLine(bToForm, chkVisaMobile, txtVisaDebitMobile, txtVisaCreditMobile, txtVisaNameMobile, c.Visa_Check_Mobile, c.Visa_Debit_Mobile, c.Visa_Credit_Mobile, c.Visa_Name_Mobile)
        MapLine(bToForm, chkMasterCard, txtMasterDebit, txtMasterCredit, txtMasterName, c.MasterCard_Check, c.MasterCard_Debit, c.MasterCard_Credit, c.MasterCard_Name)
        MapLine(bToForm, chkMasterCardMobile, txtMasterDebitMobile, txtMasterCreditMobile, txtMasterNameMobile, c.MasterCard_Check_Mobile, c.MasterCard_Debit_Mobile, c.MasterCard_Credit_Mobile, c.MasterCard_Name_Mobile)
        MapLine(bToForm, chkAmex, txtAmexDebit, txtAmexCredit, txtAmexName, c.Amex_Check, c.Amex_Debit, c.Amex_Credit, c.Amex_Name)
        MapLine(bToForm, chkAmexMobile, txtAmexDebitMobile, txtAmexCreditMobile, txtAmexNameMobile, c.Amex_Check_Mobile, c.Amex_Debit_Mobile, c.Amex_Credit_Mobile, c.Amex_Name_Mobile)
        MapLine(bToForm, chkOtherPayments, txtOtherPaymentsDebit, txtOtherPaymentsCredit, txtOtherPaymentsName, c.OtherPayments_Check, c.OtherPayments_Debit, c.OtherPayments_Credit, c.OtherPayments_Name)
        MapLine(bToForm, chkDeposit1, txtDepositBankDebit, txtDepositBankCredit, txtDeposit1Name, c.Deposit1_Check, c.Deposit1_Debit, c.Deposit1_Credit, c.Deposit1_Name)
        MapLine(bToForm, chkSummaryProducts, txtSummaryProductsDebit, txtSummaryProductsCredit, txtSummaryProductsDescription, c.SummaryProducts_Check, c.SummaryProducts_Debit, c.SummaryProducts_Credit, c.SummaryProducts_Name)
        MapLine(bToForm, chkSummaryNonProducts, txtSummaryNonProductsDebit, txtSummaryNonProductsCredit, txtSummaryNonProductsDescription, c.SummaryNonProducts_Check, c.SummaryNonProducts_Debit, c.SummaryNonProducts_Credit, c.SummaryNonProducts_Name)
        MapLine(bToForm, chkGST, txtGSTDebit, txtGSTCredit, txtGSTName, c.GST_Check, c.GST_Debit, c.GST_Credit, c.GST_Name)
        MapLine(bToForm, chkHST, txtHSTDebit, txtHSTCredit, txtHSTName, c.HST_Check, c.HST_Debit, c.HST_Credit, c.HST_Name)
        MapLine(bToForm, chkPST, txtPSTDebit, txtPSTCredit, txtPSTName, c.PST_Check, c.PST_Debit, c.PST_Credit, c.PST_Name)
        MapLine(bToForm, chkOverShort, txtOverShortDebit, txtOverShortCredit, txtOverShortName, c.OverShort_Check, c.OverShort_Debit, c.OverShort_Credit, c.OverShort_Name)
        MapLine(bToForm, chkMcDelivery, txtMcDeliveryDebit, txtMcDeliveryCredit, txtMcDeliveryName, c.McDelivery_Check, c.McDelivery_Debit, c.McDelivery_Credit, c.McDelivery_Name)
        MapLine(bToForm, chkSkipTheDishes, txtSkipTheDishesDebit, txtSkipTheDishesCredit, txtSkipTheDishesName, c.SkipTheDishes_Check, c.SkipTheDishes_Debit, c.SkipTheDishes_Credit, c.SkipTheDishes_Name)
        MapLine(bToForm, chkUber, txtUberDebit, txtUberCredit, txtUberName, c.Uber_Check, c.Uber_Debit, c.Uber_Credit, c.Uber_Name)
        MapLine(bToForm, chkOtherCreditSales, txtOtherCreditSalesDebit, txtOtherCreditSalesCredit, txtOtherCreditSalesDescription, c.OtherCreditSales_Check, c.OtherCreditSales_Debit, c.OtherCreditSales_Credit, c.OtherCreditSales_Name)
        MapLine(bToForm, chkDoorDash, txtDoorDashDebit, txtDoorDashCredit, txtDoorDashDescription, c.DoorDash_Check, c.DoorDash_Debit, c.DoorDash_Credit, c.DoorDash_Name)
        MapLine(bToForm, chkGiftCard, txtGiftCardDebit, txtGiftCardCredit, txtGiftCardName, c.Gift_Card_Check, c.Gift_Card_Debit, c.Gift_Card_Credit, c.Gift_Card_Name)
        MapLine(bToForm, chkDonation, txtDonationDebit, txtDonationCredit, txtDonationName, c.Donation_Check, c.Donation_Debit, c.Donation_Credit, c.Donation_Name)
        MapLine(bToForm, chkMcDonation, txtMcDonationDebit, txtMcDonationCredit, txtMcDonationName, c.McDonation_Check, c.McDonation_Debit, c.McDonation_Credit, c.McDonation_Name)
        ' The difference line's fields have names without the _Check/_Debit pattern, but they map
        ' the same way.
        MapLine(bToForm, chkDifferenceEnable, txtDifferenceDebit, txtDifferenceCredit, txtDifferenceDescription, c.DifferenceEnable, c.DifferenceDebit, c.DifferenceCredit, c.DifferenceDescription)
        MapLine(bToForm, chkFoodItems, txtFoodItemsDebit, txtFoodItemsCredit, txtFoodItemsName, c.FoodItems_Check, c.FoodItems_Debit, c.FoodItems_Credit, c.FoodItems_Name)
        MapLine(bToForm, chkPaperItems, txtPaperItemsDebit, txtPaperItemsCredit, txtPaperItemsName, c.PaperItems_Check, c.PaperItems_Debit, c.PaperItems_Credit, c.PaperItems_Name)
        MapLine(bToForm, chkOperatingSupplies, txtOperatingSuppliesDebit, txtOperatingSuppliesCredit, txtOperatingSuppliesName, c.OperatingSupplies_Check, c.OperatingSupplies_Debit, c.OperatingSupplies_Credit, c.OperatingSupplies_Name)
        MapLine(bToForm, chkNonProduct, txtNonProductDebit, txtNonProductCredit, txtNonProductName, c.NonProduct_Check, c.NonProduct_Debit, c.NonProduct_Credit, c.NonProduct_Name)
        MapLine(bToForm, chkPremiums, txtPremiumsDebit, txtPremiumsCredit, txtPremiumsName, c.Premiums_Check, c.Premiums_Debit, c.Premiums_Credit, c.Premiums_Name)
        MapLine(bToForm, chkSyvanixBank, txtSyvanixBankDebit, txtSyvanixBankCredit, txtSyvanixBankDescription, c.SyvanixBank_Check, c.SyvanixBank_Debit, c.SyvanixBank_Credit, c.SyvanixBank_Name)
        MapLine(bToForm, chkSyvanixGST, txtSyvanixGSTDebit, txtSyvanixGSTCredit, txtSyvanixGSTDescription, c.SyvanixGST_Check, c.SyvanixGST_Debit, c.SyvanixGST_Credit, c.SyvanixGST_Name)
        MapLine(bToForm, chkSyvanixPST, txtSyvanixPSTDebit, txtSyvanixPSTCredit, txtSyvanixPSTDescription, c.SyvanixPST_Check, c.SyvanixPST_Debit, c.SyvanixPST_Credit, c.SyvanixPST_Name)
        MapLine(bToForm, chkSyvanixHST, txtSyvanixHSTDebit, txtSyvanixHSTCredit, txtSyvanixHSTDescription, c.SyvanixHST_Check, c.SyvanixHST_Debit, c.SyvanixHST_Credit, c.SyvanixHST_Name)
        ' These values have no debit/credit pair, so they are copied in both directions outside
        ' MapLine.
        If bToForm Then
            chkSales.Checked = c.chkSales : chkGiftCardsOnly.Checked = c.chkGiftCardsOnly
            chkMultipleDailyCashDeposits.Checked = c.MultipleDailyCashDeposits
            txtDeposit1Name2.Text = c.Deposit1_Name2 : txtPrefix.Text = c.Prefix
        Else
            c.chkSales = chkSales.Checked : c.chkGiftCardsOnly = chkGiftCardsOnly.Checked
            c.MultipleDailyCashDeposits = chkMultipleDailyCashDeposits.Checked
            c.Deposit1_Name2 = txtDeposit1Name2.Text : c.Prefix = txtPrefix.Text
        End If
    End Sub

    ''' <summary>
    ''' The ByRef parameters let the else branch write the control values back into the chart fields
    ''' that MapTheChart passes in. Because MapTheChart also takes the chart ByRef, those writes
    ''' reach moChart.
    ''' </summary>
    Private Sub MapLine(ByVal bToForm As Boolean, chk As CheckBox, txtDebit As TextBox, txtCredit As TextBox, txtName As TextBox,
                        ByRef bCheck As Boolean, ByRef sDebit As String, ByRef sCredit As String, ByRef sName As String)
        If bToForm Then
            chk.Checked = bCheck : txtDebit.Text = sDebit : txtCredit.Text = sCredit : txtName.Text = sName
        Else
            bCheck = chk.Checked : sDebit = txtDebit.Text : sCredit = txtCredit.Text : sName = txtName.Text
        End If
    End Sub

    ''' <summary>
    ''' Each line's check box, its description box and the label that names it.
    ''' </summary>
    Private Function ChartLines() As Control()()
        ' Each entry is {check box or Nothing, description text box, label}, and callers index it
        ' as 0, 1 and 2. Exactly two entries have Nothing at index 0: the second Deposit1 name and
        ' the difference line. A new array is built on every call.
        Return New Control()() {
            New Control() {chkCash, txtCashName, Label_Cash}, New Control() {chkInterac, txtInteracName, Label_Interac},
            New Control() {chkInteracMobile, txtInteracMobileDescription, Label7}, New Control() {chkVisa, txtVisaName, Label_Visa},
            New Control() {chkVisaMobile, txtVisaNameMobile, Label9}, New Control() {chkMasterCard, txtMasterName, Label_Master},
            New Control() {chkMasterCardMobile, txtMasterNameMobile, Label10}, New Control() {chkAmex, txtAmexName, Label_Amex},
            New Control() {chkAmexMobile, txtAmexNameMobile, Label8}, New Control() {chkOtherPayments, txtOtherPaymentsName, Label_OtherPayment},
            New Control() {chkDeposit1, txtDeposit1Name, Label_Bank1}, New Control() {Nothing, txtDeposit1Name2, Label_Bank12},
            New Control() {chkSummaryProducts, txtSummaryProductsDescription, Label_Accounting_Products},
            New Control() {chkSummaryNonProducts, txtSummaryNonProductsDescription, Label_Accounting_NonProducts},
            New Control() {chkGST, txtGSTName, Label_GST}, New Control() {chkHST, txtHSTName, Label_HST}, New Control() {chkPST, txtPSTName, Label_PST},
            New Control() {chkOverShort, txtOverShortName, Label_OverShort}, New Control() {chkMcDelivery, txtMcDeliveryName, Label_McDelivery},
            New Control() {chkSkipTheDishes, txtSkipTheDishesName, Label2}, New Control() {chkUber, txtUberName, Label3},
            New Control() {chkOtherCreditSales, txtOtherCreditSalesDescription, LabelOtherCreditSales}, New Control() {chkDoorDash, txtDoorDashDescription, LabelDoorDash},
            New Control() {chkGiftCard, txtGiftCardName, Label_GiftCard}, New Control() {chkDonation, txtDonationName, Label_Donation},
            New Control() {chkMcDonation, txtMcDonationName, Label_McDonation}, New Control() {Nothing, txtDifferenceDescription, LabelDifference},
            New Control() {chkFoodItems, txtFoodItemsName, Label_FoodItems}, New Control() {chkPaperItems, txtPaperItemsName, Label_PaperItems},
            New Control() {chkOperatingSupplies, txtOperatingSuppliesName, Label_OperatingSupplies}, New Control() {chkNonProduct, txtNonProductName, Label_NonProduct},
            New Control() {chkPremiums, txtPremiumsName, Label_Premiums}, New Control() {chkSyvanixBank, txtSyvanixBankDescription, Label_Syvanix_Bank},
            New Control() {chkSyvanixGST, txtSyvanixGSTDescription, Label_Syvanix_GST}, New Control() {chkSyvanixPST, txtSyvanixPSTDescription, Label_Syvanix_PST},
            New Control() {chkSyvanixHST, txtSyvanixHSTDescription, Label_Syvanix_HST}}
    End Function

    ''' <summary>
    ''' Reloading overwrites every mapped control, so unsaved edits are discarded.
    ''' </summary>
    Private Sub cboCompany_DropDownClosed(sender As Object, e As EventArgs) Handles cboCompany.DropDownClosed
        If cboCompany.SelectedItem IsNot Nothing Then LoadTheChart()
    End Sub

    ''' <summary>
    ''' Same reload as closing the drop-down, for when the user wants to throw away edits to the
    ''' current company.
    ''' </summary>
    Private Sub cmdLoad_Click(sender As Object, e As EventArgs) Handles cmdLoad.Click
        If cboCompany.SelectedItem IsNot Nothing Then LoadTheChart()
    End Sub

    ''' <summary>
    ''' The controls are copied into moChart first, so the save uses what is on screen.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            If cboCompany.SelectedItem Is Nothing Then Exit Sub
            MapTheChart(moChart, False)
            ' SaveMyChartOfAccounts ends with SaveMyChartOfAccountsSyvanix, so both parts are written.
            If SaveMyChartOfAccounts(moChart) Then
                ' The ID label is refreshed after a successful save so it shows whatever ID the
                ' chart holds once saving is done.
                lblID.Text = moChart.ID
                ' Any gsLangage value other than "English" gets the French text.
                lblStatus.Text = IIf(gsLangage = "English", "Saved", "Enregistré")
            Else
                lblStatus.Text = IIf(gsLangage = "English", "Not saved", "Non enregistré")
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdSave_Click", ex.Message, Erl)
        End Try
    End Sub

    ''' <summary>
    ''' Closing raises FormClosing, which saves the window position. Nothing on the chart is saved
    ''' here.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies each line's label into its description. Since labels were translated at load, a form
    ''' shown in French gets French descriptions. The Deposit1 second name and the difference line
    ''' are included, even though they have no check box.
    ''' </summary>
    Private Sub cmdDefaultDescription_Click(sender As Object, e As EventArgs) Handles cmdDefaultDescription.Click
        For Each MyLine As Control() In ChartLines()
            MyLine(1).Text = MyLine(2).Text
        Next
    End Sub

    ''' <summary>
    ''' Empties every description listed in ChartLines. Debit and credit accounts and check states
    ''' stay as they are.
    ''' </summary>
    Private Sub cmdClearDescriptions_Click(sender As Object, e As EventArgs) Handles cmdClearDescriptions.Click
        For Each MyLine As Control() In ChartLines()
            MyLine(1).Text = ""
        Next
    End Sub

    ''' <summary>
    ''' One handler serves both buttons: sender decides between checking and unchecking. Entries
    ''' with Nothing at index 0 are skipped. Check boxes outside ChartLines keep their state:
    ''' chkSales, chkGiftCardsOnly, chkMultipleDailyCashDeposits and chkDifferenceEnable.
    ''' </summary>
    Private Sub cmdCheckAll_Click(sender As Object, e As EventArgs) Handles cmdCheckAll.Click, cmdCheckNone.Click
        For Each MyLine As Control() In ChartLines()
            If MyLine(0) IsNot Nothing Then CType(MyLine(0), CheckBox).Checked = (sender Is cmdCheckAll)
        Next
    End Sub

    ''' <summary>
    ''' This also runs when MapTheChart sets chkSales from a loaded chart, provided the value
    ''' actually changes. A disabled group box disables all of its children, whatever
    ''' GiftCardsOnlyOrNot set on them.
    ''' </summary>
    Private Sub chkSales_CheckedChanged(sender As Object, e As EventArgs) Handles chkSales.CheckedChanged
        ' Without the sales export, no line of the sales group is used.
        GroupBoxSales.Enabled = chkSales.Checked
    End Sub

    ''' <summary>
    ''' The gift-card-only export books just the gift card, the Deposit1 bank line and the prefix,
    ''' so with that option the rest of the sales group is disabled.
    ''' </summary>
    Private Sub GiftCardsOnlyOrNot()
        ' Only direct children of GroupBoxSales are visited; controls nested in an inner container
        ' follow their container's Enabled state instead.
        Try
            ' The controls of the gift card line and the second Deposit1 name, which stay usable
            ' in gift-cards-only mode.
            Dim aUsed() As Control = {chkGiftCard, Label_GiftCard, txtGiftCardDebit, txtGiftCardCredit, txtGiftCardName, Label_Bank12, txtDeposit1Name2}
            For Each MyControl As Control In GroupBoxSales.Controls
                ' When unchecked, every child is enabled. When checked, only controls in aUsed
                ' stay enabled; for example, txtGiftCardDebit stays enabled while txtCashDebit is
                ' disabled.
                MyControl.Enabled = Not chkGiftCardsOnly.Checked OrElse aUsed.Contains(MyControl)
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "GiftCardsOnlyOrNot", ex.Message, Erl)
        End Try
    End Sub
End Class
