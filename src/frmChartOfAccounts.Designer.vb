Partial Class frmChartOfAccounts
	Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChartOfAccounts))
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
		Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
		Me.cboCompany = New System.Windows.Forms.ToolStripComboBox()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.Label_Prefix = New System.Windows.Forms.ToolStripLabel()
		Me.txtPrefix = New System.Windows.Forms.ToolStripTextBox()
		Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
		Me.cmdLoad = New System.Windows.Forms.ToolStripButton()
		Me.cmdSave = New System.Windows.Forms.ToolStripButton()
		Me.cmdDefaultDescription = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
		Me.cmdCheckAll = New System.Windows.Forms.ToolStripButton()
		Me.cmdCheckNone = New System.Windows.Forms.ToolStripButton()
		Me.cmdClearDescriptions = New System.Windows.Forms.ToolStripButton()
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
		Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.lblID = New System.Windows.Forms.ToolStripStatusLabel()
		Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.chkMultipleDailyCashDeposits = New System.Windows.Forms.CheckBox()
		Me.lblDescription = New System.Windows.Forms.Label()
		Me.txtInteracName = New System.Windows.Forms.TextBox()
		Me.txtVisaName = New System.Windows.Forms.TextBox()
		Me.txtInteracDebit = New System.Windows.Forms.TextBox()
		Me.txtGiftCardDebit = New System.Windows.Forms.TextBox()
		Me.lblDebit = New System.Windows.Forms.Label()
		Me.txtMasterName = New System.Windows.Forms.TextBox()
		Me.txtDepositBankDebit = New System.Windows.Forms.TextBox()
		Me.txtAmexDebit = New System.Windows.Forms.TextBox()
		Me.txtCashName = New System.Windows.Forms.TextBox()
		Me.lblDebit2 = New System.Windows.Forms.Label()
		Me.txtAmexName = New System.Windows.Forms.TextBox()
		Me.txtCashDebit = New System.Windows.Forms.TextBox()
		Me.txtMasterDebit = New System.Windows.Forms.TextBox()
		Me.txtVisaDebit = New System.Windows.Forms.TextBox()
		Me.txtGiftCardName = New System.Windows.Forms.TextBox()
		Me.txtDeposit1Name = New System.Windows.Forms.TextBox()
		Me.txtDepositBankCredit = New System.Windows.Forms.TextBox()
		Me.Label_Master = New System.Windows.Forms.Label()
		Me.txtGiftCardCredit = New System.Windows.Forms.TextBox()
		Me.lblCredit = New System.Windows.Forms.Label()
		Me.txtMasterCredit = New System.Windows.Forms.TextBox()
		Me.Label_GiftCard = New System.Windows.Forms.Label()
		Me.txtVisaCredit = New System.Windows.Forms.TextBox()
		Me.Label_Bank1 = New System.Windows.Forms.Label()
		Me.Label_Visa = New System.Windows.Forms.Label()
		Me.txtInteracCredit = New System.Windows.Forms.TextBox()
		Me.Label_Amex = New System.Windows.Forms.Label()
		Me.txtCashCredit = New System.Windows.Forms.TextBox()
		Me.Label_Interac = New System.Windows.Forms.Label()
		Me.txtAmexCredit = New System.Windows.Forms.TextBox()
		Me.Label_Cash = New System.Windows.Forms.Label()
		Me.lblCredit2 = New System.Windows.Forms.Label()
		Me.txtPSTDebit = New System.Windows.Forms.TextBox()
		Me.txtGSTDebit = New System.Windows.Forms.TextBox()
		Me.txtPremiumsDebit = New System.Windows.Forms.TextBox()
		Me.txtPaperItemsDebit = New System.Windows.Forms.TextBox()
		Me.txtOperatingSuppliesDebit = New System.Windows.Forms.TextBox()
		Me.txtNonProductDebit = New System.Windows.Forms.TextBox()
		Me.txtFoodItemsDebit = New System.Windows.Forms.TextBox()
		Me.txtPSTCredit = New System.Windows.Forms.TextBox()
		Me.Label_PST = New System.Windows.Forms.Label()
		Me.txtGSTCredit = New System.Windows.Forms.TextBox()
		Me.Label_GST = New System.Windows.Forms.Label()
		Me.txtPremiumsCredit = New System.Windows.Forms.TextBox()
		Me.Label_Premiums = New System.Windows.Forms.Label()
		Me.txtPaperItemsCredit = New System.Windows.Forms.TextBox()
		Me.Label_PaperItems = New System.Windows.Forms.Label()
		Me.txtOperatingSuppliesCredit = New System.Windows.Forms.TextBox()
		Me.Label_OperatingSupplies = New System.Windows.Forms.Label()
		Me.txtNonProductCredit = New System.Windows.Forms.TextBox()
		Me.Label_NonProduct = New System.Windows.Forms.Label()
		Me.txtFoodItemsCredit = New System.Windows.Forms.TextBox()
		Me.Label_FoodItems = New System.Windows.Forms.Label()
		Me.txtOverShortName = New System.Windows.Forms.TextBox()
		Me.txtOverShortDebit = New System.Windows.Forms.TextBox()
		Me.txtOverShortCredit = New System.Windows.Forms.TextBox()
		Me.Label_OverShort = New System.Windows.Forms.Label()
		Me.txtHSTCredit = New System.Windows.Forms.TextBox()
		Me.txtHSTDebit = New System.Windows.Forms.TextBox()
		Me.Label_HST = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtPSTName = New System.Windows.Forms.TextBox()
		Me.txtPaperItemsName = New System.Windows.Forms.TextBox()
		Me.txtOperatingSuppliesName = New System.Windows.Forms.TextBox()
		Me.txtNonProductName = New System.Windows.Forms.TextBox()
		Me.txtGSTName = New System.Windows.Forms.TextBox()
		Me.txtPremiumsName = New System.Windows.Forms.TextBox()
		Me.txtFoodItemsName = New System.Windows.Forms.TextBox()
		Me.txtHSTName = New System.Windows.Forms.TextBox()
		Me.txtMcDeliveryDebit = New System.Windows.Forms.TextBox()
		Me.Label_McDelivery = New System.Windows.Forms.Label()
		Me.txtMcDeliveryCredit = New System.Windows.Forms.TextBox()
		Me.txtMcDeliveryName = New System.Windows.Forms.TextBox()
		Me.chkDeposit1 = New System.Windows.Forms.CheckBox()
		Me.chkInterac = New System.Windows.Forms.CheckBox()
		Me.chkMasterCard = New System.Windows.Forms.CheckBox()
		Me.chkVisa = New System.Windows.Forms.CheckBox()
		Me.chkGiftCard = New System.Windows.Forms.CheckBox()
		Me.chkOverShort = New System.Windows.Forms.CheckBox()
		Me.chkCash = New System.Windows.Forms.CheckBox()
		Me.chkAmex = New System.Windows.Forms.CheckBox()
		Me.chkMcDelivery = New System.Windows.Forms.CheckBox()
		Me.chkHST = New System.Windows.Forms.CheckBox()
		Me.chkPST = New System.Windows.Forms.CheckBox()
		Me.chkGST = New System.Windows.Forms.CheckBox()
		Me.chkDonation = New System.Windows.Forms.CheckBox()
		Me.txtDonationDebit = New System.Windows.Forms.TextBox()
		Me.Label_Donation = New System.Windows.Forms.Label()
		Me.txtDonationCredit = New System.Windows.Forms.TextBox()
		Me.txtDonationName = New System.Windows.Forms.TextBox()
		Me.chkMcDonation = New System.Windows.Forms.CheckBox()
		Me.txtMcDonationDebit = New System.Windows.Forms.TextBox()
		Me.Label_McDonation = New System.Windows.Forms.Label()
		Me.txtMcDonationCredit = New System.Windows.Forms.TextBox()
		Me.txtMcDonationName = New System.Windows.Forms.TextBox()
		Me.GroupBoxDeposits = New System.Windows.Forms.GroupBox()
		Me.txtAmexCreditMobile = New System.Windows.Forms.TextBox()
		Me.chkInteracMobile = New System.Windows.Forms.CheckBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.txtVisaCreditMobile = New System.Windows.Forms.TextBox()
		Me.txtMasterCreditMobile = New System.Windows.Forms.TextBox()
		Me.txtInteracMobileDebit = New System.Windows.Forms.TextBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.txtVisaNameMobile = New System.Windows.Forms.TextBox()
		Me.chkVisaMobile = New System.Windows.Forms.CheckBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.txtVisaDebitMobile = New System.Windows.Forms.TextBox()
		Me.txtMasterDebitMobile = New System.Windows.Forms.TextBox()
		Me.txtAmexNameMobile = New System.Windows.Forms.TextBox()
		Me.txtInteracMobileCredit = New System.Windows.Forms.TextBox()
		Me.txtAmexDebitMobile = New System.Windows.Forms.TextBox()
		Me.chkMasterCardMobile = New System.Windows.Forms.CheckBox()
		Me.txtMasterNameMobile = New System.Windows.Forms.TextBox()
		Me.txtInteracMobileDescription = New System.Windows.Forms.TextBox()
		Me.chkAmexMobile = New System.Windows.Forms.CheckBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.chkSkipTheDishes = New System.Windows.Forms.CheckBox()
		Me.txtSkipTheDishesDebit = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.txtSkipTheDishesCredit = New System.Windows.Forms.TextBox()
		Me.txtSkipTheDishesName = New System.Windows.Forms.TextBox()
		Me.chkUber = New System.Windows.Forms.CheckBox()
		Me.txtUberDebit = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.txtUberCredit = New System.Windows.Forms.TextBox()
		Me.txtUberName = New System.Windows.Forms.TextBox()
		Me.LabelOtherCreditSales = New System.Windows.Forms.Label()
		Me.txtOtherCreditSalesDebit = New System.Windows.Forms.TextBox()
		Me.chkOtherCreditSales = New System.Windows.Forms.CheckBox()
		Me.txtOtherCreditSalesCredit = New System.Windows.Forms.TextBox()
		Me.txtOtherCreditSalesDescription = New System.Windows.Forms.TextBox()
		Me.txtSummaryProductsDebit = New System.Windows.Forms.TextBox()
		Me.Label_Accounting_NonProducts = New System.Windows.Forms.Label()
		Me.Label_Accounting_Products = New System.Windows.Forms.Label()
		Me.txtSummaryNonProductsDebit = New System.Windows.Forms.TextBox()
		Me.chkSummaryNonProducts = New System.Windows.Forms.CheckBox()
		Me.txtSummaryProductsCredit = New System.Windows.Forms.TextBox()
		Me.chkSummaryProducts = New System.Windows.Forms.CheckBox()
		Me.txtSummaryNonProductsCredit = New System.Windows.Forms.TextBox()
		Me.txtSummaryProductsDescription = New System.Windows.Forms.TextBox()
		Me.txtSummaryNonProductsDescription = New System.Windows.Forms.TextBox()
		Me.GroupBoxSyvanix = New System.Windows.Forms.GroupBox()
		Me.txtSyvanixGSTDebit = New System.Windows.Forms.TextBox()
		Me.Label_Syvanix_PST = New System.Windows.Forms.Label()
		Me.Label_Syvanix_GST = New System.Windows.Forms.Label()
		Me.txtSyvanixPSTDebit = New System.Windows.Forms.TextBox()
		Me.chkSyvanixHST = New System.Windows.Forms.CheckBox()
		Me.chkSyvanixPST = New System.Windows.Forms.CheckBox()
		Me.txtSyvanixGSTCredit = New System.Windows.Forms.TextBox()
		Me.chkSyvanixGST = New System.Windows.Forms.CheckBox()
		Me.txtSyvanixPSTCredit = New System.Windows.Forms.TextBox()
		Me.Label_Syvanix_HST = New System.Windows.Forms.Label()
		Me.txtSyvanixBankDescription = New System.Windows.Forms.TextBox()
		Me.chkSyvanixBank = New System.Windows.Forms.CheckBox()
		Me.txtSyvanixHSTDebit = New System.Windows.Forms.TextBox()
		Me.Label_Syvanix_Bank = New System.Windows.Forms.Label()
		Me.txtSyvanixHSTCredit = New System.Windows.Forms.TextBox()
		Me.txtSyvanixBankDebit = New System.Windows.Forms.TextBox()
		Me.txtSyvanixHSTDescription = New System.Windows.Forms.TextBox()
		Me.txtSyvanixBankCredit = New System.Windows.Forms.TextBox()
		Me.txtSyvanixGSTDescription = New System.Windows.Forms.TextBox()
		Me.txtSyvanixPSTDescription = New System.Windows.Forms.TextBox()
		Me.chkPremiums = New System.Windows.Forms.CheckBox()
		Me.chkNonProduct = New System.Windows.Forms.CheckBox()
		Me.chkOperatingSupplies = New System.Windows.Forms.CheckBox()
		Me.chkPaperItems = New System.Windows.Forms.CheckBox()
		Me.chkFoodItems = New System.Windows.Forms.CheckBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.lblSales = New System.Windows.Forms.Label()
		Me.lblDeposits = New System.Windows.Forms.Label()
		Me.GroupBoxSales = New System.Windows.Forms.GroupBox()
		Me.chkDoorDash = New System.Windows.Forms.CheckBox()
		Me.txtDoorDashDebit = New System.Windows.Forms.TextBox()
		Me.LabelDoorDash = New System.Windows.Forms.Label()
		Me.txtDoorDashCredit = New System.Windows.Forms.TextBox()
		Me.txtDoorDashDescription = New System.Windows.Forms.TextBox()
		Me.txtDeposit1Name2 = New System.Windows.Forms.TextBox()
		Me.Label_Bank12 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.chkSales = New System.Windows.Forms.CheckBox()
		Me.chkTrue = New System.Windows.Forms.CheckBox()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.GroupBoxUnbalance = New System.Windows.Forms.GroupBox()
		Me.lblDescription3 = New System.Windows.Forms.Label()
		Me.lblCredit3 = New System.Windows.Forms.Label()
		Me.lblDebit3 = New System.Windows.Forms.Label()
		Me.txtDifferenceDescription = New System.Windows.Forms.TextBox()
		Me.LabelDifference = New System.Windows.Forms.Label()
		Me.txtDifferenceDebit = New System.Windows.Forms.TextBox()
		Me.txtDifferenceCredit = New System.Windows.Forms.TextBox()
		Me.chkDifferenceEnable = New System.Windows.Forms.CheckBox()
		Me.chkGiftCardsOnly = New System.Windows.Forms.CheckBox()
		Me.txtOtherPaymentsCredit = New System.Windows.Forms.TextBox()
		Me.Label_OtherPayment = New System.Windows.Forms.Label()
		Me.txtOtherPaymentsName = New System.Windows.Forms.TextBox()
		Me.txtOtherPaymentsDebit = New System.Windows.Forms.TextBox()
		Me.chkOtherPayments = New System.Windows.Forms.CheckBox()
		Me.ToolStrip1.SuspendLayout()
		Me.StatusStrip1.SuspendLayout()
		Me.GroupBoxDeposits.SuspendLayout()
		Me.GroupBoxSyvanix.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBoxSales.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBoxUnbalance.SuspendLayout()
		Me.SuspendLayout()
		'
		'ToolStrip1
		'
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cboCompany, Me.ToolStripSeparator1, Me.Label_Prefix, Me.txtPrefix, Me.ToolStripLabel2, Me.cmdLoad, Me.cmdSave, Me.cmdDefaultDescription, Me.ToolStripLabel3, Me.cmdCheckAll, Me.cmdCheckNone, Me.cmdClearDescriptions})
		Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Size = New System.Drawing.Size(1069, 25)
		Me.ToolStrip1.TabIndex = 3
		Me.ToolStrip1.Text = "ToolStrip1"
		'
		'ToolStripLabel1
		'
		Me.ToolStripLabel1.Name = "ToolStripLabel1"
		Me.ToolStripLabel1.Size = New System.Drawing.Size(59, 22)
		Me.ToolStripLabel1.Text = "Company"
		'
		'cboCompany
		'
		Me.cboCompany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCompany.Name = "cboCompany"
		Me.cboCompany.Size = New System.Drawing.Size(150, 25)
		Me.cboCompany.Sorted = True
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
		'
		'Label_Prefix
		'
		Me.Label_Prefix.Name = "Label_Prefix"
		Me.Label_Prefix.Size = New System.Drawing.Size(40, 22)
		Me.Label_Prefix.Text = "Prefix:"
		'
		'txtPrefix
		'
		Me.txtPrefix.Name = "txtPrefix"
		Me.txtPrefix.Size = New System.Drawing.Size(50, 25)
		Me.txtPrefix.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'ToolStripLabel2
		'
		Me.ToolStripLabel2.Name = "ToolStripLabel2"
		Me.ToolStripLabel2.Size = New System.Drawing.Size(16, 22)
		Me.ToolStripLabel2.Text = " | "
		'
		'cmdLoad
		'
		Me.cmdLoad.Image = CType(resources.GetObject("cmdLoad.Image"), System.Drawing.Image)
		Me.cmdLoad.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.cmdLoad.Name = "cmdLoad"
		Me.cmdLoad.Size = New System.Drawing.Size(66, 22)
		Me.cmdLoad.Text = "ReLoad"
		'
		'cmdSave
		'
		Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
		Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.Size = New System.Drawing.Size(51, 22)
		Me.cmdSave.Text = "Save"
		'
		'cmdDefaultDescription
		'
		Me.cmdDefaultDescription.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
		Me.cmdDefaultDescription.Image = CType(resources.GetObject("cmdDefaultDescription.Image"), System.Drawing.Image)
		Me.cmdDefaultDescription.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.cmdDefaultDescription.Name = "cmdDefaultDescription"
		Me.cmdDefaultDescription.Size = New System.Drawing.Size(65, 22)
		Me.cmdDefaultDescription.Text = "Default"
		'
		'ToolStripLabel3
		'
		Me.ToolStripLabel3.Name = "ToolStripLabel3"
		Me.ToolStripLabel3.Size = New System.Drawing.Size(16, 22)
		Me.ToolStripLabel3.Text = " | "
		'
		'cmdCheckAll
		'
		Me.cmdCheckAll.Image = CType(resources.GetObject("cmdCheckAll.Image"), System.Drawing.Image)
		Me.cmdCheckAll.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.cmdCheckAll.Name = "cmdCheckAll"
		Me.cmdCheckAll.Size = New System.Drawing.Size(77, 22)
		Me.cmdCheckAll.Text = "Check All"
		'
		'cmdCheckNone
		'
		Me.cmdCheckNone.Image = CType(resources.GetObject("cmdCheckNone.Image"), System.Drawing.Image)
		Me.cmdCheckNone.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.cmdCheckNone.Name = "cmdCheckNone"
		Me.cmdCheckNone.Size = New System.Drawing.Size(92, 22)
		Me.cmdCheckNone.Text = "Check None"
		'
		'cmdClearDescriptions
		'
		Me.cmdClearDescriptions.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
		Me.cmdClearDescriptions.Image = CType(resources.GetObject("cmdClearDescriptions.Image"), System.Drawing.Image)
		Me.cmdClearDescriptions.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.cmdClearDescriptions.Name = "cmdClearDescriptions"
		Me.cmdClearDescriptions.Size = New System.Drawing.Size(54, 22)
		Me.cmdClearDescriptions.Text = "Clear"
		'
		'StatusStrip1
		'
		Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lblID, Me.ToolStripStatusLabel2, Me.lblStatus})
		Me.StatusStrip1.Location = New System.Drawing.Point(0, 678)
		Me.StatusStrip1.Name = "StatusStrip1"
		Me.StatusStrip1.Size = New System.Drawing.Size(1069, 22)
		Me.StatusStrip1.TabIndex = 2
		Me.StatusStrip1.Text = "StatusStrip1"
		'
		'ToolStripStatusLabel1
		'
		Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
		Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(18, 17)
		Me.ToolStripStatusLabel1.Text = "ID"
		'
		'lblID
		'
		Me.lblID.Name = "lblID"
		Me.lblID.Size = New System.Drawing.Size(13, 17)
		Me.lblID.Text = "0"
		'
		'ToolStripStatusLabel2
		'
		Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
		Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(10, 17)
		Me.ToolStripStatusLabel2.Text = "|"
		'
		'lblStatus
		'
		Me.lblStatus.Name = "lblStatus"
		Me.lblStatus.Size = New System.Drawing.Size(39, 17)
		Me.lblStatus.Text = "Status"
		'
		'cmdCancel
		'
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Location = New System.Drawing.Point(1081, 55)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
		Me.cmdCancel.TabIndex = 25
		Me.cmdCancel.TabStop = False
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'chkMultipleDailyCashDeposits
		'
		Me.chkMultipleDailyCashDeposits.AutoSize = True
		Me.chkMultipleDailyCashDeposits.Checked = True
		Me.chkMultipleDailyCashDeposits.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkMultipleDailyCashDeposits.Location = New System.Drawing.Point(158, 13)
		Me.chkMultipleDailyCashDeposits.Name = "chkMultipleDailyCashDeposits"
		Me.chkMultipleDailyCashDeposits.Size = New System.Drawing.Size(159, 17)
		Me.chkMultipleDailyCashDeposits.TabIndex = 0
		Me.chkMultipleDailyCashDeposits.Text = "Multiple Daily Cash Deposits"
		Me.chkMultipleDailyCashDeposits.UseVisualStyleBackColor = True
		'
		'lblDescription
		'
		Me.lblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDescription.Location = New System.Drawing.Point(324, 24)
		Me.lblDescription.Name = "lblDescription"
		Me.lblDescription.Size = New System.Drawing.Size(174, 23)
		Me.lblDescription.TabIndex = 34
		Me.lblDescription.Text = "Description"
		Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'txtInteracName
		'
		Me.txtInteracName.Location = New System.Drawing.Point(320, 62)
		Me.txtInteracName.MaxLength = 25
		Me.txtInteracName.Name = "txtInteracName"
		Me.txtInteracName.Size = New System.Drawing.Size(177, 20)
		Me.txtInteracName.TabIndex = 10
		Me.txtInteracName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtVisaName
		'
		Me.txtVisaName.Location = New System.Drawing.Point(320, 114)
		Me.txtVisaName.MaxLength = 25
		Me.txtVisaName.Name = "txtVisaName"
		Me.txtVisaName.Size = New System.Drawing.Size(177, 20)
		Me.txtVisaName.TabIndex = 15
		Me.txtVisaName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtInteracDebit
		'
		Me.txtInteracDebit.BackColor = System.Drawing.Color.OldLace
		Me.txtInteracDebit.Location = New System.Drawing.Point(158, 62)
		Me.txtInteracDebit.MaxLength = 25
		Me.txtInteracDebit.Name = "txtInteracDebit"
		Me.txtInteracDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtInteracDebit.TabIndex = 8
		Me.txtInteracDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtGiftCardDebit
		'
		Me.txtGiftCardDebit.BackColor = System.Drawing.Color.OldLace
		Me.txtGiftCardDebit.Location = New System.Drawing.Point(157, 85)
		Me.txtGiftCardDebit.MaxLength = 25
		Me.txtGiftCardDebit.Name = "txtGiftCardDebit"
		Me.txtGiftCardDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtGiftCardDebit.TabIndex = 2
		Me.txtGiftCardDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lblDebit
		'
		Me.lblDebit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDebit.Location = New System.Drawing.Point(153, 10)
		Me.lblDebit.Name = "lblDebit"
		Me.lblDebit.Size = New System.Drawing.Size(77, 23)
		Me.lblDebit.TabIndex = 1
		Me.lblDebit.Text = "Debit"
		Me.lblDebit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'txtMasterName
		'
		Me.txtMasterName.Location = New System.Drawing.Point(320, 166)
		Me.txtMasterName.MaxLength = 25
		Me.txtMasterName.Name = "txtMasterName"
		Me.txtMasterName.Size = New System.Drawing.Size(177, 20)
		Me.txtMasterName.TabIndex = 20
		Me.txtMasterName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtDepositBankDebit
		'
		Me.txtDepositBankDebit.BackColor = System.Drawing.Color.OldLace
		Me.txtDepositBankDebit.Location = New System.Drawing.Point(157, 50)
		Me.txtDepositBankDebit.Name = "txtDepositBankDebit"
		Me.txtDepositBankDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtDepositBankDebit.TabIndex = 29
		Me.txtDepositBankDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtAmexDebit
		'
		Me.txtAmexDebit.BackColor = System.Drawing.Color.OldLace
		Me.txtAmexDebit.Location = New System.Drawing.Point(158, 218)
		Me.txtAmexDebit.MaxLength = 25
		Me.txtAmexDebit.Name = "txtAmexDebit"
		Me.txtAmexDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtAmexDebit.TabIndex = 23
		Me.txtAmexDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtCashName
		'
		Me.txtCashName.Location = New System.Drawing.Point(320, 36)
		Me.txtCashName.MaxLength = 25
		Me.txtCashName.Name = "txtCashName"
		Me.txtCashName.Size = New System.Drawing.Size(177, 20)
		Me.txtCashName.TabIndex = 5
		Me.txtCashName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lblDebit2
		'
		Me.lblDebit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDebit2.Location = New System.Drawing.Point(159, 24)
		Me.lblDebit2.Name = "lblDebit2"
		Me.lblDebit2.Size = New System.Drawing.Size(77, 23)
		Me.lblDebit2.TabIndex = 4
		Me.lblDebit2.Text = "Debit"
		Me.lblDebit2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'txtAmexName
		'
		Me.txtAmexName.Location = New System.Drawing.Point(320, 218)
		Me.txtAmexName.MaxLength = 25
		Me.txtAmexName.Name = "txtAmexName"
		Me.txtAmexName.Size = New System.Drawing.Size(177, 20)
		Me.txtAmexName.TabIndex = 25
		Me.txtAmexName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtCashDebit
		'
		Me.txtCashDebit.BackColor = System.Drawing.Color.OldLace
		Me.txtCashDebit.Location = New System.Drawing.Point(158, 36)
		Me.txtCashDebit.MaxLength = 25
		Me.txtCashDebit.Name = "txtCashDebit"
		Me.txtCashDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtCashDebit.TabIndex = 3
		Me.txtCashDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtMasterDebit
		'
		Me.txtMasterDebit.BackColor = System.Drawing.Color.OldLace
		Me.txtMasterDebit.Location = New System.Drawing.Point(158, 166)
		Me.txtMasterDebit.MaxLength = 25
		Me.txtMasterDebit.Name = "txtMasterDebit"
		Me.txtMasterDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtMasterDebit.TabIndex = 18
		Me.txtMasterDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtVisaDebit
		'
		Me.txtVisaDebit.BackColor = System.Drawing.Color.OldLace
		Me.txtVisaDebit.Location = New System.Drawing.Point(158, 114)
		Me.txtVisaDebit.MaxLength = 25
		Me.txtVisaDebit.Name = "txtVisaDebit"
		Me.txtVisaDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtVisaDebit.TabIndex = 13
		Me.txtVisaDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtGiftCardName
		'
		Me.txtGiftCardName.Location = New System.Drawing.Point(321, 85)
		Me.txtGiftCardName.MaxLength = 25
		Me.txtGiftCardName.Name = "txtGiftCardName"
		Me.txtGiftCardName.Size = New System.Drawing.Size(177, 20)
		Me.txtGiftCardName.TabIndex = 4
		Me.txtGiftCardName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtDeposit1Name
		'
		Me.txtDeposit1Name.Location = New System.Drawing.Point(320, 306)
		Me.txtDeposit1Name.MaxLength = 25
		Me.txtDeposit1Name.Name = "txtDeposit1Name"
		Me.txtDeposit1Name.Size = New System.Drawing.Size(177, 20)
		Me.txtDeposit1Name.TabIndex = 31
		Me.txtDeposit1Name.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtDepositBankCredit
		'
		Me.txtDepositBankCredit.BackColor = System.Drawing.Color.OldLace
		Me.txtDepositBankCredit.Location = New System.Drawing.Point(156, 306)
		Me.txtDepositBankCredit.Name = "txtDepositBankCredit"
		Me.txtDepositBankCredit.Size = New System.Drawing.Size(160, 20)
		Me.txtDepositBankCredit.TabIndex = 30
		Me.txtDepositBankCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_Master
		'
		Me.Label_Master.Location = New System.Drawing.Point(44, 169)
		Me.Label_Master.Name = "Label_Master"
		Me.Label_Master.Size = New System.Drawing.Size(84, 17)
		Me.Label_Master.TabIndex = 16
		Me.Label_Master.Text = "Master"
		Me.Label_Master.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtGiftCardCredit
		'
		Me.txtGiftCardCredit.BackColor = System.Drawing.Color.OldLace
		Me.txtGiftCardCredit.Location = New System.Drawing.Point(240, 85)
		Me.txtGiftCardCredit.MaxLength = 25
		Me.txtGiftCardCredit.Name = "txtGiftCardCredit"
		Me.txtGiftCardCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtGiftCardCredit.TabIndex = 3
		Me.txtGiftCardCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lblCredit
		'
		Me.lblCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCredit.Location = New System.Drawing.Point(235, 10)
		Me.lblCredit.Name = "lblCredit"
		Me.lblCredit.Size = New System.Drawing.Size(77, 23)
		Me.lblCredit.TabIndex = 0
		Me.lblCredit.Text = "Credit"
		Me.lblCredit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'txtMasterCredit
		'
		Me.txtMasterCredit.BackColor = System.Drawing.SystemColors.Window
		Me.txtMasterCredit.Location = New System.Drawing.Point(239, 166)
		Me.txtMasterCredit.MaxLength = 25
		Me.txtMasterCredit.Name = "txtMasterCredit"
		Me.txtMasterCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtMasterCredit.TabIndex = 19
		Me.txtMasterCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_GiftCard
		'
		Me.Label_GiftCard.Location = New System.Drawing.Point(38, 88)
		Me.Label_GiftCard.Name = "Label_GiftCard"
		Me.Label_GiftCard.Size = New System.Drawing.Size(89, 17)
		Me.Label_GiftCard.TabIndex = 0
		Me.Label_GiftCard.Text = "Gift Card"
		Me.Label_GiftCard.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtVisaCredit
		'
		Me.txtVisaCredit.BackColor = System.Drawing.SystemColors.Window
		Me.txtVisaCredit.Location = New System.Drawing.Point(239, 114)
		Me.txtVisaCredit.MaxLength = 25
		Me.txtVisaCredit.Name = "txtVisaCredit"
		Me.txtVisaCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtVisaCredit.TabIndex = 14
		Me.txtVisaCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_Bank1
		'
		Me.Label_Bank1.Location = New System.Drawing.Point(6, 309)
		Me.Label_Bank1.Name = "Label_Bank1"
		Me.Label_Bank1.Size = New System.Drawing.Size(121, 17)
		Me.Label_Bank1.TabIndex = 27
		Me.Label_Bank1.Text = "Summary of Deposits"
		Me.Label_Bank1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_Visa
		'
		Me.Label_Visa.Location = New System.Drawing.Point(44, 117)
		Me.Label_Visa.Name = "Label_Visa"
		Me.Label_Visa.Size = New System.Drawing.Size(84, 17)
		Me.Label_Visa.TabIndex = 11
		Me.Label_Visa.Text = "Visa"
		Me.Label_Visa.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtInteracCredit
		'
		Me.txtInteracCredit.BackColor = System.Drawing.SystemColors.Window
		Me.txtInteracCredit.Location = New System.Drawing.Point(239, 62)
		Me.txtInteracCredit.MaxLength = 25
		Me.txtInteracCredit.Name = "txtInteracCredit"
		Me.txtInteracCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtInteracCredit.TabIndex = 9
		Me.txtInteracCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_Amex
		'
		Me.Label_Amex.Location = New System.Drawing.Point(44, 221)
		Me.Label_Amex.Name = "Label_Amex"
		Me.Label_Amex.Size = New System.Drawing.Size(84, 17)
		Me.Label_Amex.TabIndex = 21
		Me.Label_Amex.Text = "Amex"
		Me.Label_Amex.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtCashCredit
		'
		Me.txtCashCredit.BackColor = System.Drawing.SystemColors.Window
		Me.txtCashCredit.Location = New System.Drawing.Point(239, 36)
		Me.txtCashCredit.MaxLength = 25
		Me.txtCashCredit.Name = "txtCashCredit"
		Me.txtCashCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtCashCredit.TabIndex = 4
		Me.txtCashCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_Interac
		'
		Me.Label_Interac.Location = New System.Drawing.Point(44, 65)
		Me.Label_Interac.Name = "Label_Interac"
		Me.Label_Interac.Size = New System.Drawing.Size(84, 17)
		Me.Label_Interac.TabIndex = 6
		Me.Label_Interac.Text = "Interac"
		Me.Label_Interac.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtAmexCredit
		'
		Me.txtAmexCredit.BackColor = System.Drawing.SystemColors.Window
		Me.txtAmexCredit.Location = New System.Drawing.Point(239, 218)
		Me.txtAmexCredit.MaxLength = 25
		Me.txtAmexCredit.Name = "txtAmexCredit"
		Me.txtAmexCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtAmexCredit.TabIndex = 24
		Me.txtAmexCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_Cash
		'
		Me.Label_Cash.Location = New System.Drawing.Point(42, 40)
		Me.Label_Cash.Name = "Label_Cash"
		Me.Label_Cash.Size = New System.Drawing.Size(84, 17)
		Me.Label_Cash.TabIndex = 1
		Me.Label_Cash.Text = "Cash"
		Me.Label_Cash.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblCredit2
		'
		Me.lblCredit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCredit2.Location = New System.Drawing.Point(242, 24)
		Me.lblCredit2.Name = "lblCredit2"
		Me.lblCredit2.Size = New System.Drawing.Size(77, 23)
		Me.lblCredit2.TabIndex = 3
		Me.lblCredit2.Text = "Credit"
		Me.lblCredit2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'txtPSTDebit
		'
		Me.txtPSTDebit.BackColor = System.Drawing.SystemColors.Window
		Me.txtPSTDebit.Location = New System.Drawing.Point(157, 189)
		Me.txtPSTDebit.Name = "txtPSTDebit"
		Me.txtPSTDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtPSTDebit.TabIndex = 22
		Me.txtPSTDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtGSTDebit
		'
		Me.txtGSTDebit.BackColor = System.Drawing.SystemColors.Window
		Me.txtGSTDebit.Location = New System.Drawing.Point(157, 163)
		Me.txtGSTDebit.Name = "txtGSTDebit"
		Me.txtGSTDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtGSTDebit.TabIndex = 17
		Me.txtGSTDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtPremiumsDebit
		'
		Me.txtPremiumsDebit.Location = New System.Drawing.Point(237, 140)
		Me.txtPremiumsDebit.Name = "txtPremiumsDebit"
		Me.txtPremiumsDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtPremiumsDebit.TabIndex = 23
		Me.txtPremiumsDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtPaperItemsDebit
		'
		Me.txtPaperItemsDebit.Location = New System.Drawing.Point(237, 62)
		Me.txtPaperItemsDebit.Name = "txtPaperItemsDebit"
		Me.txtPaperItemsDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtPaperItemsDebit.TabIndex = 8
		Me.txtPaperItemsDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtOperatingSuppliesDebit
		'
		Me.txtOperatingSuppliesDebit.Location = New System.Drawing.Point(237, 88)
		Me.txtOperatingSuppliesDebit.Name = "txtOperatingSuppliesDebit"
		Me.txtOperatingSuppliesDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtOperatingSuppliesDebit.TabIndex = 13
		Me.txtOperatingSuppliesDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtNonProductDebit
		'
		Me.txtNonProductDebit.Location = New System.Drawing.Point(237, 114)
		Me.txtNonProductDebit.Name = "txtNonProductDebit"
		Me.txtNonProductDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtNonProductDebit.TabIndex = 18
		Me.txtNonProductDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtFoodItemsDebit
		'
		Me.txtFoodItemsDebit.Location = New System.Drawing.Point(237, 36)
		Me.txtFoodItemsDebit.Name = "txtFoodItemsDebit"
		Me.txtFoodItemsDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtFoodItemsDebit.TabIndex = 3
		Me.txtFoodItemsDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtPSTCredit
		'
		Me.txtPSTCredit.BackColor = System.Drawing.Color.OldLace
		Me.txtPSTCredit.Location = New System.Drawing.Point(240, 190)
		Me.txtPSTCredit.Name = "txtPSTCredit"
		Me.txtPSTCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtPSTCredit.TabIndex = 23
		Me.txtPSTCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_PST
		'
		Me.Label_PST.Location = New System.Drawing.Point(19, 193)
		Me.Label_PST.Name = "Label_PST"
		Me.Label_PST.Size = New System.Drawing.Size(108, 13)
		Me.Label_PST.TabIndex = 20
		Me.Label_PST.Text = "PST"
		Me.Label_PST.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtGSTCredit
		'
		Me.txtGSTCredit.BackColor = System.Drawing.Color.OldLace
		Me.txtGSTCredit.Location = New System.Drawing.Point(240, 163)
		Me.txtGSTCredit.Name = "txtGSTCredit"
		Me.txtGSTCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtGSTCredit.TabIndex = 18
		Me.txtGSTCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_GST
		'
		Me.Label_GST.Location = New System.Drawing.Point(19, 167)
		Me.Label_GST.Name = "Label_GST"
		Me.Label_GST.Size = New System.Drawing.Size(108, 13)
		Me.Label_GST.TabIndex = 15
		Me.Label_GST.Text = "GST"
		Me.Label_GST.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtPremiumsCredit
		'
		Me.txtPremiumsCredit.Location = New System.Drawing.Point(154, 140)
		Me.txtPremiumsCredit.Name = "txtPremiumsCredit"
		Me.txtPremiumsCredit.Size = New System.Drawing.Size(74, 20)
		Me.txtPremiumsCredit.TabIndex = 22
		Me.txtPremiumsCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_Premiums
		'
		Me.Label_Premiums.Location = New System.Drawing.Point(33, 143)
		Me.Label_Premiums.Name = "Label_Premiums"
		Me.Label_Premiums.Size = New System.Drawing.Size(96, 13)
		Me.Label_Premiums.TabIndex = 20
		Me.Label_Premiums.Text = "Premiums"
		Me.Label_Premiums.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtPaperItemsCredit
		'
		Me.txtPaperItemsCredit.Location = New System.Drawing.Point(154, 62)
		Me.txtPaperItemsCredit.Name = "txtPaperItemsCredit"
		Me.txtPaperItemsCredit.Size = New System.Drawing.Size(74, 20)
		Me.txtPaperItemsCredit.TabIndex = 7
		Me.txtPaperItemsCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_PaperItems
		'
		Me.Label_PaperItems.Location = New System.Drawing.Point(33, 65)
		Me.Label_PaperItems.Name = "Label_PaperItems"
		Me.Label_PaperItems.Size = New System.Drawing.Size(96, 13)
		Me.Label_PaperItems.TabIndex = 5
		Me.Label_PaperItems.Text = "Paper Items"
		Me.Label_PaperItems.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtOperatingSuppliesCredit
		'
		Me.txtOperatingSuppliesCredit.Location = New System.Drawing.Point(154, 88)
		Me.txtOperatingSuppliesCredit.Name = "txtOperatingSuppliesCredit"
		Me.txtOperatingSuppliesCredit.Size = New System.Drawing.Size(74, 20)
		Me.txtOperatingSuppliesCredit.TabIndex = 12
		Me.txtOperatingSuppliesCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_OperatingSupplies
		'
		Me.Label_OperatingSupplies.Location = New System.Drawing.Point(33, 91)
		Me.Label_OperatingSupplies.Name = "Label_OperatingSupplies"
		Me.Label_OperatingSupplies.Size = New System.Drawing.Size(96, 13)
		Me.Label_OperatingSupplies.TabIndex = 10
		Me.Label_OperatingSupplies.Text = "Operating Supplies"
		Me.Label_OperatingSupplies.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtNonProductCredit
		'
		Me.txtNonProductCredit.Location = New System.Drawing.Point(154, 114)
		Me.txtNonProductCredit.Name = "txtNonProductCredit"
		Me.txtNonProductCredit.Size = New System.Drawing.Size(74, 20)
		Me.txtNonProductCredit.TabIndex = 17
		Me.txtNonProductCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_NonProduct
		'
		Me.Label_NonProduct.Location = New System.Drawing.Point(33, 117)
		Me.Label_NonProduct.Name = "Label_NonProduct"
		Me.Label_NonProduct.Size = New System.Drawing.Size(96, 13)
		Me.Label_NonProduct.TabIndex = 15
		Me.Label_NonProduct.Text = "Non Product"
		Me.Label_NonProduct.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtFoodItemsCredit
		'
		Me.txtFoodItemsCredit.Location = New System.Drawing.Point(154, 36)
		Me.txtFoodItemsCredit.Name = "txtFoodItemsCredit"
		Me.txtFoodItemsCredit.Size = New System.Drawing.Size(74, 20)
		Me.txtFoodItemsCredit.TabIndex = 2
		Me.txtFoodItemsCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_FoodItems
		'
		Me.Label_FoodItems.Location = New System.Drawing.Point(33, 39)
		Me.Label_FoodItems.Name = "Label_FoodItems"
		Me.Label_FoodItems.Size = New System.Drawing.Size(96, 13)
		Me.Label_FoodItems.TabIndex = 0
		Me.Label_FoodItems.Text = "Food Items"
		Me.Label_FoodItems.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtOverShortName
		'
		Me.txtOverShortName.Location = New System.Drawing.Point(321, 320)
		Me.txtOverShortName.MaxLength = 25
		Me.txtOverShortName.Name = "txtOverShortName"
		Me.txtOverShortName.Size = New System.Drawing.Size(177, 20)
		Me.txtOverShortName.TabIndex = 49
		Me.txtOverShortName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtOverShortDebit
		'
		Me.txtOverShortDebit.BackColor = System.Drawing.SystemColors.Window
		Me.txtOverShortDebit.Location = New System.Drawing.Point(157, 320)
		Me.txtOverShortDebit.MaxLength = 25
		Me.txtOverShortDebit.Name = "txtOverShortDebit"
		Me.txtOverShortDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtOverShortDebit.TabIndex = 47
		Me.txtOverShortDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtOverShortCredit
		'
		Me.txtOverShortCredit.BackColor = System.Drawing.SystemColors.Window
		Me.txtOverShortCredit.Location = New System.Drawing.Point(240, 320)
		Me.txtOverShortCredit.MaxLength = 25
		Me.txtOverShortCredit.Name = "txtOverShortCredit"
		Me.txtOverShortCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtOverShortCredit.TabIndex = 48
		Me.txtOverShortCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_OverShort
		'
		Me.Label_OverShort.Location = New System.Drawing.Point(43, 323)
		Me.Label_OverShort.Name = "Label_OverShort"
		Me.Label_OverShort.Size = New System.Drawing.Size(84, 17)
		Me.Label_OverShort.TabIndex = 45
		Me.Label_OverShort.Text = "Over Short"
		Me.Label_OverShort.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtHSTCredit
		'
		Me.txtHSTCredit.BackColor = System.Drawing.Color.OldLace
		Me.txtHSTCredit.Location = New System.Drawing.Point(240, 216)
		Me.txtHSTCredit.Name = "txtHSTCredit"
		Me.txtHSTCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtHSTCredit.TabIndex = 28
		Me.txtHSTCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtHSTDebit
		'
		Me.txtHSTDebit.BackColor = System.Drawing.SystemColors.Window
		Me.txtHSTDebit.Location = New System.Drawing.Point(157, 216)
		Me.txtHSTDebit.Name = "txtHSTDebit"
		Me.txtHSTDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtHSTDebit.TabIndex = 27
		Me.txtHSTDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_HST
		'
		Me.Label_HST.Location = New System.Drawing.Point(19, 219)
		Me.Label_HST.Name = "Label_HST"
		Me.Label_HST.Size = New System.Drawing.Size(108, 13)
		Me.Label_HST.TabIndex = 25
		Me.Label_HST.Text = "HST"
		Me.Label_HST.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(318, 10)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(177, 23)
		Me.Label1.TabIndex = 44
		Me.Label1.Text = "Description"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'txtPSTName
		'
		Me.txtPSTName.Location = New System.Drawing.Point(321, 190)
		Me.txtPSTName.MaxLength = 25
		Me.txtPSTName.Name = "txtPSTName"
		Me.txtPSTName.Size = New System.Drawing.Size(177, 20)
		Me.txtPSTName.TabIndex = 24
		Me.txtPSTName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtPaperItemsName
		'
		Me.txtPaperItemsName.Location = New System.Drawing.Point(320, 62)
		Me.txtPaperItemsName.MaxLength = 25
		Me.txtPaperItemsName.Name = "txtPaperItemsName"
		Me.txtPaperItemsName.Size = New System.Drawing.Size(177, 20)
		Me.txtPaperItemsName.TabIndex = 9
		Me.txtPaperItemsName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtOperatingSuppliesName
		'
		Me.txtOperatingSuppliesName.Location = New System.Drawing.Point(320, 88)
		Me.txtOperatingSuppliesName.MaxLength = 25
		Me.txtOperatingSuppliesName.Name = "txtOperatingSuppliesName"
		Me.txtOperatingSuppliesName.Size = New System.Drawing.Size(177, 20)
		Me.txtOperatingSuppliesName.TabIndex = 14
		Me.txtOperatingSuppliesName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtNonProductName
		'
		Me.txtNonProductName.Location = New System.Drawing.Point(320, 114)
		Me.txtNonProductName.MaxLength = 25
		Me.txtNonProductName.Name = "txtNonProductName"
		Me.txtNonProductName.Size = New System.Drawing.Size(177, 20)
		Me.txtNonProductName.TabIndex = 19
		Me.txtNonProductName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtGSTName
		'
		Me.txtGSTName.Location = New System.Drawing.Point(321, 163)
		Me.txtGSTName.MaxLength = 25
		Me.txtGSTName.Name = "txtGSTName"
		Me.txtGSTName.Size = New System.Drawing.Size(177, 20)
		Me.txtGSTName.TabIndex = 19
		Me.txtGSTName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtPremiumsName
		'
		Me.txtPremiumsName.Location = New System.Drawing.Point(320, 140)
		Me.txtPremiumsName.MaxLength = 25
		Me.txtPremiumsName.Name = "txtPremiumsName"
		Me.txtPremiumsName.Size = New System.Drawing.Size(177, 20)
		Me.txtPremiumsName.TabIndex = 24
		Me.txtPremiumsName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtFoodItemsName
		'
		Me.txtFoodItemsName.Location = New System.Drawing.Point(320, 36)
		Me.txtFoodItemsName.MaxLength = 25
		Me.txtFoodItemsName.Name = "txtFoodItemsName"
		Me.txtFoodItemsName.Size = New System.Drawing.Size(177, 20)
		Me.txtFoodItemsName.TabIndex = 4
		Me.txtFoodItemsName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtHSTName
		'
		Me.txtHSTName.Location = New System.Drawing.Point(321, 216)
		Me.txtHSTName.MaxLength = 25
		Me.txtHSTName.Name = "txtHSTName"
		Me.txtHSTName.Size = New System.Drawing.Size(177, 20)
		Me.txtHSTName.TabIndex = 29
		Me.txtHSTName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtMcDeliveryDebit
		'
		Me.txtMcDeliveryDebit.BackColor = System.Drawing.SystemColors.Window
		Me.txtMcDeliveryDebit.Location = New System.Drawing.Point(157, 242)
		Me.txtMcDeliveryDebit.MaxLength = 25
		Me.txtMcDeliveryDebit.Name = "txtMcDeliveryDebit"
		Me.txtMcDeliveryDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtMcDeliveryDebit.TabIndex = 32
		Me.txtMcDeliveryDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_McDelivery
		'
		Me.Label_McDelivery.Location = New System.Drawing.Point(38, 245)
		Me.Label_McDelivery.Name = "Label_McDelivery"
		Me.Label_McDelivery.Size = New System.Drawing.Size(89, 17)
		Me.Label_McDelivery.TabIndex = 30
		Me.Label_McDelivery.Text = "Mc Delivery"
		Me.Label_McDelivery.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtMcDeliveryCredit
		'
		Me.txtMcDeliveryCredit.BackColor = System.Drawing.SystemColors.Window
		Me.txtMcDeliveryCredit.Location = New System.Drawing.Point(240, 242)
		Me.txtMcDeliveryCredit.MaxLength = 25
		Me.txtMcDeliveryCredit.Name = "txtMcDeliveryCredit"
		Me.txtMcDeliveryCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtMcDeliveryCredit.TabIndex = 33
		Me.txtMcDeliveryCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtMcDeliveryName
		'
		Me.txtMcDeliveryName.Location = New System.Drawing.Point(321, 242)
		Me.txtMcDeliveryName.MaxLength = 25
		Me.txtMcDeliveryName.Name = "txtMcDeliveryName"
		Me.txtMcDeliveryName.Size = New System.Drawing.Size(177, 20)
		Me.txtMcDeliveryName.TabIndex = 34
		Me.txtMcDeliveryName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkDeposit1
		'
		Me.chkDeposit1.AutoSize = True
		Me.chkDeposit1.Checked = True
		Me.chkDeposit1.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkDeposit1.Location = New System.Drawing.Point(133, 309)
		Me.chkDeposit1.Name = "chkDeposit1"
		Me.chkDeposit1.Size = New System.Drawing.Size(15, 14)
		Me.chkDeposit1.TabIndex = 28
		Me.chkDeposit1.UseVisualStyleBackColor = True
		Me.chkDeposit1.Visible = False
		'
		'chkInterac
		'
		Me.chkInterac.AutoSize = True
		Me.chkInterac.Location = New System.Drawing.Point(135, 64)
		Me.chkInterac.Name = "chkInterac"
		Me.chkInterac.Size = New System.Drawing.Size(15, 14)
		Me.chkInterac.TabIndex = 7
		Me.chkInterac.UseVisualStyleBackColor = True
		'
		'chkMasterCard
		'
		Me.chkMasterCard.AutoSize = True
		Me.chkMasterCard.Location = New System.Drawing.Point(135, 169)
		Me.chkMasterCard.Name = "chkMasterCard"
		Me.chkMasterCard.Size = New System.Drawing.Size(15, 14)
		Me.chkMasterCard.TabIndex = 17
		Me.chkMasterCard.UseVisualStyleBackColor = True
		'
		'chkVisa
		'
		Me.chkVisa.AutoSize = True
		Me.chkVisa.Location = New System.Drawing.Point(135, 117)
		Me.chkVisa.Name = "chkVisa"
		Me.chkVisa.Size = New System.Drawing.Size(15, 14)
		Me.chkVisa.TabIndex = 12
		Me.chkVisa.UseVisualStyleBackColor = True
		'
		'chkGiftCard
		'
		Me.chkGiftCard.AutoSize = True
		Me.chkGiftCard.Location = New System.Drawing.Point(134, 87)
		Me.chkGiftCard.Name = "chkGiftCard"
		Me.chkGiftCard.Size = New System.Drawing.Size(15, 14)
		Me.chkGiftCard.TabIndex = 1
		Me.chkGiftCard.UseVisualStyleBackColor = True
		'
		'chkOverShort
		'
		Me.chkOverShort.AutoSize = True
		Me.chkOverShort.Location = New System.Drawing.Point(134, 323)
		Me.chkOverShort.Name = "chkOverShort"
		Me.chkOverShort.Size = New System.Drawing.Size(15, 14)
		Me.chkOverShort.TabIndex = 46
		Me.chkOverShort.UseVisualStyleBackColor = True
		'
		'chkCash
		'
		Me.chkCash.AutoSize = True
		Me.chkCash.Location = New System.Drawing.Point(135, 39)
		Me.chkCash.Name = "chkCash"
		Me.chkCash.Size = New System.Drawing.Size(15, 14)
		Me.chkCash.TabIndex = 2
		Me.chkCash.UseVisualStyleBackColor = True
		'
		'chkAmex
		'
		Me.chkAmex.AutoSize = True
		Me.chkAmex.Location = New System.Drawing.Point(135, 221)
		Me.chkAmex.Name = "chkAmex"
		Me.chkAmex.Size = New System.Drawing.Size(15, 14)
		Me.chkAmex.TabIndex = 22
		Me.chkAmex.UseVisualStyleBackColor = True
		'
		'chkMcDelivery
		'
		Me.chkMcDelivery.AutoSize = True
		Me.chkMcDelivery.Location = New System.Drawing.Point(135, 246)
		Me.chkMcDelivery.Name = "chkMcDelivery"
		Me.chkMcDelivery.Size = New System.Drawing.Size(15, 14)
		Me.chkMcDelivery.TabIndex = 31
		Me.chkMcDelivery.UseVisualStyleBackColor = True
		'
		'chkHST
		'
		Me.chkHST.AutoSize = True
		Me.chkHST.Location = New System.Drawing.Point(134, 219)
		Me.chkHST.Name = "chkHST"
		Me.chkHST.Size = New System.Drawing.Size(15, 14)
		Me.chkHST.TabIndex = 26
		Me.chkHST.UseVisualStyleBackColor = True
		'
		'chkPST
		'
		Me.chkPST.AutoSize = True
		Me.chkPST.Location = New System.Drawing.Point(134, 193)
		Me.chkPST.Name = "chkPST"
		Me.chkPST.Size = New System.Drawing.Size(15, 14)
		Me.chkPST.TabIndex = 21
		Me.chkPST.UseVisualStyleBackColor = True
		'
		'chkGST
		'
		Me.chkGST.AutoSize = True
		Me.chkGST.Location = New System.Drawing.Point(134, 167)
		Me.chkGST.Name = "chkGST"
		Me.chkGST.Size = New System.Drawing.Size(15, 14)
		Me.chkGST.TabIndex = 16
		Me.chkGST.UseVisualStyleBackColor = True
		'
		'chkDonation
		'
		Me.chkDonation.AutoSize = True
		Me.chkDonation.Location = New System.Drawing.Point(134, 297)
		Me.chkDonation.Name = "chkDonation"
		Me.chkDonation.Size = New System.Drawing.Size(15, 14)
		Me.chkDonation.TabIndex = 41
		Me.chkDonation.UseVisualStyleBackColor = True
		'
		'txtDonationDebit
		'
		Me.txtDonationDebit.BackColor = System.Drawing.SystemColors.Window
		Me.txtDonationDebit.Location = New System.Drawing.Point(157, 294)
		Me.txtDonationDebit.MaxLength = 25
		Me.txtDonationDebit.Name = "txtDonationDebit"
		Me.txtDonationDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtDonationDebit.TabIndex = 42
		Me.txtDonationDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_Donation
		'
		Me.Label_Donation.Location = New System.Drawing.Point(38, 297)
		Me.Label_Donation.Name = "Label_Donation"
		Me.Label_Donation.Size = New System.Drawing.Size(89, 17)
		Me.Label_Donation.TabIndex = 40
		Me.Label_Donation.Text = "Donation"
		Me.Label_Donation.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtDonationCredit
		'
		Me.txtDonationCredit.BackColor = System.Drawing.SystemColors.Window
		Me.txtDonationCredit.Location = New System.Drawing.Point(240, 294)
		Me.txtDonationCredit.MaxLength = 25
		Me.txtDonationCredit.Name = "txtDonationCredit"
		Me.txtDonationCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtDonationCredit.TabIndex = 43
		Me.txtDonationCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtDonationName
		'
		Me.txtDonationName.Location = New System.Drawing.Point(321, 294)
		Me.txtDonationName.MaxLength = 25
		Me.txtDonationName.Name = "txtDonationName"
		Me.txtDonationName.Size = New System.Drawing.Size(177, 20)
		Me.txtDonationName.TabIndex = 44
		Me.txtDonationName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkMcDonation
		'
		Me.chkMcDonation.AutoSize = True
		Me.chkMcDonation.Location = New System.Drawing.Point(118, 224)
		Me.chkMcDonation.Name = "chkMcDonation"
		Me.chkMcDonation.Size = New System.Drawing.Size(15, 14)
		Me.chkMcDonation.TabIndex = 36
		Me.chkMcDonation.UseVisualStyleBackColor = True
		Me.chkMcDonation.Visible = False
		'
		'txtMcDonationDebit
		'
		Me.txtMcDonationDebit.Location = New System.Drawing.Point(140, 221)
		Me.txtMcDonationDebit.MaxLength = 25
		Me.txtMcDonationDebit.Name = "txtMcDonationDebit"
		Me.txtMcDonationDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtMcDonationDebit.TabIndex = 37
		Me.txtMcDonationDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtMcDonationDebit.Visible = False
		'
		'Label_McDonation
		'
		Me.Label_McDonation.Location = New System.Drawing.Point(18, 224)
		Me.Label_McDonation.Name = "Label_McDonation"
		Me.Label_McDonation.Size = New System.Drawing.Size(89, 17)
		Me.Label_McDonation.TabIndex = 75
		Me.Label_McDonation.Text = "McDonation"
		Me.Label_McDonation.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label_McDonation.Visible = False
		'
		'txtMcDonationCredit
		'
		Me.txtMcDonationCredit.Location = New System.Drawing.Point(227, 343)
		Me.txtMcDonationCredit.MaxLength = 25
		Me.txtMcDonationCredit.Name = "txtMcDonationCredit"
		Me.txtMcDonationCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtMcDonationCredit.TabIndex = 38
		Me.txtMcDonationCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtMcDonationCredit.Visible = False
		'
		'txtMcDonationName
		'
		Me.txtMcDonationName.Location = New System.Drawing.Point(310, 343)
		Me.txtMcDonationName.MaxLength = 25
		Me.txtMcDonationName.Name = "txtMcDonationName"
		Me.txtMcDonationName.Size = New System.Drawing.Size(177, 20)
		Me.txtMcDonationName.TabIndex = 39
		Me.txtMcDonationName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtMcDonationName.Visible = False
		'
		'GroupBoxDeposits
		'
		Me.GroupBoxDeposits.Controls.Add(Me.txtOtherPaymentsCredit)
		Me.GroupBoxDeposits.Controls.Add(Me.Label_OtherPayment)
		Me.GroupBoxDeposits.Controls.Add(Me.txtOtherPaymentsName)
		Me.GroupBoxDeposits.Controls.Add(Me.txtOtherPaymentsDebit)
		Me.GroupBoxDeposits.Controls.Add(Me.chkOtherPayments)
		Me.GroupBoxDeposits.Controls.Add(Me.txtAmexCreditMobile)
		Me.GroupBoxDeposits.Controls.Add(Me.chkInteracMobile)
		Me.GroupBoxDeposits.Controls.Add(Me.Label9)
		Me.GroupBoxDeposits.Controls.Add(Me.Label_Interac)
		Me.GroupBoxDeposits.Controls.Add(Me.Label8)
		Me.GroupBoxDeposits.Controls.Add(Me.txtVisaCreditMobile)
		Me.GroupBoxDeposits.Controls.Add(Me.chkMultipleDailyCashDeposits)
		Me.GroupBoxDeposits.Controls.Add(Me.txtCashCredit)
		Me.GroupBoxDeposits.Controls.Add(Me.txtMasterCreditMobile)
		Me.GroupBoxDeposits.Controls.Add(Me.txtInteracMobileDebit)
		Me.GroupBoxDeposits.Controls.Add(Me.txtAmexCredit)
		Me.GroupBoxDeposits.Controls.Add(Me.Label10)
		Me.GroupBoxDeposits.Controls.Add(Me.txtVisaNameMobile)
		Me.GroupBoxDeposits.Controls.Add(Me.txtDepositBankCredit)
		Me.GroupBoxDeposits.Controls.Add(Me.chkVisaMobile)
		Me.GroupBoxDeposits.Controls.Add(Me.txtDeposit1Name)
		Me.GroupBoxDeposits.Controls.Add(Me.Label7)
		Me.GroupBoxDeposits.Controls.Add(Me.txtVisaDebitMobile)
		Me.GroupBoxDeposits.Controls.Add(Me.Label_Amex)
		Me.GroupBoxDeposits.Controls.Add(Me.Label_Cash)
		Me.GroupBoxDeposits.Controls.Add(Me.txtMasterDebitMobile)
		Me.GroupBoxDeposits.Controls.Add(Me.chkDeposit1)
		Me.GroupBoxDeposits.Controls.Add(Me.txtAmexNameMobile)
		Me.GroupBoxDeposits.Controls.Add(Me.txtInteracMobileCredit)
		Me.GroupBoxDeposits.Controls.Add(Me.txtAmexDebitMobile)
		Me.GroupBoxDeposits.Controls.Add(Me.chkMasterCardMobile)
		Me.GroupBoxDeposits.Controls.Add(Me.Label_Visa)
		Me.GroupBoxDeposits.Controls.Add(Me.txtMasterNameMobile)
		Me.GroupBoxDeposits.Controls.Add(Me.Label_Bank1)
		Me.GroupBoxDeposits.Controls.Add(Me.txtInteracCredit)
		Me.GroupBoxDeposits.Controls.Add(Me.txtInteracMobileDescription)
		Me.GroupBoxDeposits.Controls.Add(Me.txtVisaCredit)
		Me.GroupBoxDeposits.Controls.Add(Me.txtMasterCredit)
		Me.GroupBoxDeposits.Controls.Add(Me.Label_Master)
		Me.GroupBoxDeposits.Controls.Add(Me.txtCashName)
		Me.GroupBoxDeposits.Controls.Add(Me.txtCashDebit)
		Me.GroupBoxDeposits.Controls.Add(Me.chkAmexMobile)
		Me.GroupBoxDeposits.Controls.Add(Me.txtAmexName)
		Me.GroupBoxDeposits.Controls.Add(Me.txtAmexDebit)
		Me.GroupBoxDeposits.Controls.Add(Me.txtInteracName)
		Me.GroupBoxDeposits.Controls.Add(Me.chkInterac)
		Me.GroupBoxDeposits.Controls.Add(Me.txtInteracDebit)
		Me.GroupBoxDeposits.Controls.Add(Me.txtVisaName)
		Me.GroupBoxDeposits.Controls.Add(Me.chkCash)
		Me.GroupBoxDeposits.Controls.Add(Me.txtMasterDebit)
		Me.GroupBoxDeposits.Controls.Add(Me.chkVisa)
		Me.GroupBoxDeposits.Controls.Add(Me.chkMasterCard)
		Me.GroupBoxDeposits.Controls.Add(Me.chkAmex)
		Me.GroupBoxDeposits.Controls.Add(Me.txtVisaDebit)
		Me.GroupBoxDeposits.Controls.Add(Me.txtMasterName)
		Me.GroupBoxDeposits.Controls.Add(Me.Label4)
		Me.GroupBoxDeposits.Location = New System.Drawing.Point(13, 33)
		Me.GroupBoxDeposits.Name = "GroupBoxDeposits"
		Me.GroupBoxDeposits.Size = New System.Drawing.Size(519, 340)
		Me.GroupBoxDeposits.TabIndex = 0
		Me.GroupBoxDeposits.TabStop = False
		Me.GroupBoxDeposits.Text = "Accounting Summary Deposits"
		'
		'txtAmexCreditMobile
		'
		Me.txtAmexCreditMobile.BackColor = System.Drawing.SystemColors.Window
		Me.txtAmexCreditMobile.Location = New System.Drawing.Point(239, 244)
		Me.txtAmexCreditMobile.MaxLength = 25
		Me.txtAmexCreditMobile.Name = "txtAmexCreditMobile"
		Me.txtAmexCreditMobile.Size = New System.Drawing.Size(77, 20)
		Me.txtAmexCreditMobile.TabIndex = 85
		Me.txtAmexCreditMobile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkInteracMobile
		'
		Me.chkInteracMobile.AutoSize = True
		Me.chkInteracMobile.Location = New System.Drawing.Point(135, 91)
		Me.chkInteracMobile.Name = "chkInteracMobile"
		Me.chkInteracMobile.Size = New System.Drawing.Size(15, 14)
		Me.chkInteracMobile.TabIndex = 68
		Me.chkInteracMobile.UseVisualStyleBackColor = True
		'
		'Label9
		'
		Me.Label9.Location = New System.Drawing.Point(44, 143)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(84, 17)
		Me.Label9.TabIndex = 72
		Me.Label9.Text = "Visa Mobile"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label8
		'
		Me.Label8.Location = New System.Drawing.Point(44, 247)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(84, 17)
		Me.Label8.TabIndex = 82
		Me.Label8.Text = "Amex Mobile"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtVisaCreditMobile
		'
		Me.txtVisaCreditMobile.BackColor = System.Drawing.SystemColors.Window
		Me.txtVisaCreditMobile.Location = New System.Drawing.Point(239, 140)
		Me.txtVisaCreditMobile.MaxLength = 25
		Me.txtVisaCreditMobile.Name = "txtVisaCreditMobile"
		Me.txtVisaCreditMobile.Size = New System.Drawing.Size(77, 20)
		Me.txtVisaCreditMobile.TabIndex = 75
		Me.txtVisaCreditMobile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtMasterCreditMobile
		'
		Me.txtMasterCreditMobile.BackColor = System.Drawing.SystemColors.Window
		Me.txtMasterCreditMobile.Location = New System.Drawing.Point(239, 192)
		Me.txtMasterCreditMobile.MaxLength = 25
		Me.txtMasterCreditMobile.Name = "txtMasterCreditMobile"
		Me.txtMasterCreditMobile.Size = New System.Drawing.Size(77, 20)
		Me.txtMasterCreditMobile.TabIndex = 80
		Me.txtMasterCreditMobile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtInteracMobileDebit
		'
		Me.txtInteracMobileDebit.BackColor = System.Drawing.Color.OldLace
		Me.txtInteracMobileDebit.Location = New System.Drawing.Point(158, 88)
		Me.txtInteracMobileDebit.MaxLength = 25
		Me.txtInteracMobileDebit.Name = "txtInteracMobileDebit"
		Me.txtInteracMobileDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtInteracMobileDebit.TabIndex = 69
		Me.txtInteracMobileDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label10
		'
		Me.Label10.Location = New System.Drawing.Point(44, 195)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(84, 17)
		Me.Label10.TabIndex = 77
		Me.Label10.Text = "Master Mobile"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtVisaNameMobile
		'
		Me.txtVisaNameMobile.Location = New System.Drawing.Point(320, 140)
		Me.txtVisaNameMobile.MaxLength = 25
		Me.txtVisaNameMobile.Name = "txtVisaNameMobile"
		Me.txtVisaNameMobile.Size = New System.Drawing.Size(177, 20)
		Me.txtVisaNameMobile.TabIndex = 76
		Me.txtVisaNameMobile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkVisaMobile
		'
		Me.chkVisaMobile.AutoSize = True
		Me.chkVisaMobile.Location = New System.Drawing.Point(135, 143)
		Me.chkVisaMobile.Name = "chkVisaMobile"
		Me.chkVisaMobile.Size = New System.Drawing.Size(15, 14)
		Me.chkVisaMobile.TabIndex = 73
		Me.chkVisaMobile.UseVisualStyleBackColor = True
		'
		'Label7
		'
		Me.Label7.Location = New System.Drawing.Point(37, 91)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(89, 17)
		Me.Label7.TabIndex = 67
		Me.Label7.Text = "Interac Mobile"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtVisaDebitMobile
		'
		Me.txtVisaDebitMobile.BackColor = System.Drawing.Color.OldLace
		Me.txtVisaDebitMobile.Location = New System.Drawing.Point(158, 140)
		Me.txtVisaDebitMobile.MaxLength = 25
		Me.txtVisaDebitMobile.Name = "txtVisaDebitMobile"
		Me.txtVisaDebitMobile.Size = New System.Drawing.Size(77, 20)
		Me.txtVisaDebitMobile.TabIndex = 74
		Me.txtVisaDebitMobile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtMasterDebitMobile
		'
		Me.txtMasterDebitMobile.BackColor = System.Drawing.Color.OldLace
		Me.txtMasterDebitMobile.Location = New System.Drawing.Point(158, 192)
		Me.txtMasterDebitMobile.MaxLength = 25
		Me.txtMasterDebitMobile.Name = "txtMasterDebitMobile"
		Me.txtMasterDebitMobile.Size = New System.Drawing.Size(77, 20)
		Me.txtMasterDebitMobile.TabIndex = 79
		Me.txtMasterDebitMobile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtAmexNameMobile
		'
		Me.txtAmexNameMobile.Location = New System.Drawing.Point(320, 244)
		Me.txtAmexNameMobile.MaxLength = 25
		Me.txtAmexNameMobile.Name = "txtAmexNameMobile"
		Me.txtAmexNameMobile.Size = New System.Drawing.Size(177, 20)
		Me.txtAmexNameMobile.TabIndex = 86
		Me.txtAmexNameMobile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtInteracMobileCredit
		'
		Me.txtInteracMobileCredit.BackColor = System.Drawing.SystemColors.Window
		Me.txtInteracMobileCredit.Location = New System.Drawing.Point(239, 88)
		Me.txtInteracMobileCredit.MaxLength = 25
		Me.txtInteracMobileCredit.Name = "txtInteracMobileCredit"
		Me.txtInteracMobileCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtInteracMobileCredit.TabIndex = 70
		Me.txtInteracMobileCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtAmexDebitMobile
		'
		Me.txtAmexDebitMobile.BackColor = System.Drawing.Color.OldLace
		Me.txtAmexDebitMobile.Location = New System.Drawing.Point(158, 244)
		Me.txtAmexDebitMobile.MaxLength = 25
		Me.txtAmexDebitMobile.Name = "txtAmexDebitMobile"
		Me.txtAmexDebitMobile.Size = New System.Drawing.Size(77, 20)
		Me.txtAmexDebitMobile.TabIndex = 84
		Me.txtAmexDebitMobile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkMasterCardMobile
		'
		Me.chkMasterCardMobile.AutoSize = True
		Me.chkMasterCardMobile.Location = New System.Drawing.Point(135, 195)
		Me.chkMasterCardMobile.Name = "chkMasterCardMobile"
		Me.chkMasterCardMobile.Size = New System.Drawing.Size(15, 14)
		Me.chkMasterCardMobile.TabIndex = 78
		Me.chkMasterCardMobile.UseVisualStyleBackColor = True
		'
		'txtMasterNameMobile
		'
		Me.txtMasterNameMobile.Location = New System.Drawing.Point(320, 192)
		Me.txtMasterNameMobile.MaxLength = 25
		Me.txtMasterNameMobile.Name = "txtMasterNameMobile"
		Me.txtMasterNameMobile.Size = New System.Drawing.Size(177, 20)
		Me.txtMasterNameMobile.TabIndex = 81
		Me.txtMasterNameMobile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtInteracMobileDescription
		'
		Me.txtInteracMobileDescription.Location = New System.Drawing.Point(320, 88)
		Me.txtInteracMobileDescription.MaxLength = 25
		Me.txtInteracMobileDescription.Name = "txtInteracMobileDescription"
		Me.txtInteracMobileDescription.Size = New System.Drawing.Size(177, 20)
		Me.txtInteracMobileDescription.TabIndex = 71
		Me.txtInteracMobileDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkAmexMobile
		'
		Me.chkAmexMobile.AutoSize = True
		Me.chkAmexMobile.Location = New System.Drawing.Point(135, 247)
		Me.chkAmexMobile.Name = "chkAmexMobile"
		Me.chkAmexMobile.Size = New System.Drawing.Size(15, 14)
		Me.chkAmexMobile.TabIndex = 83
		Me.chkAmexMobile.UseVisualStyleBackColor = True
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(38, 286)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(465, 30)
		Me.Label4.TabIndex = 26
		Me.Label4.Text = "____________________________________________________________________________"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'chkSkipTheDishes
		'
		Me.chkSkipTheDishes.AutoSize = True
		Me.chkSkipTheDishes.Location = New System.Drawing.Point(134, 349)
		Me.chkSkipTheDishes.Name = "chkSkipTheDishes"
		Me.chkSkipTheDishes.Size = New System.Drawing.Size(15, 14)
		Me.chkSkipTheDishes.TabIndex = 51
		Me.chkSkipTheDishes.UseVisualStyleBackColor = True
		'
		'txtSkipTheDishesDebit
		'
		Me.txtSkipTheDishesDebit.BackColor = System.Drawing.SystemColors.Window
		Me.txtSkipTheDishesDebit.Location = New System.Drawing.Point(157, 346)
		Me.txtSkipTheDishesDebit.MaxLength = 25
		Me.txtSkipTheDishesDebit.Name = "txtSkipTheDishesDebit"
		Me.txtSkipTheDishesDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtSkipTheDishesDebit.TabIndex = 52
		Me.txtSkipTheDishesDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(38, 349)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(89, 17)
		Me.Label2.TabIndex = 50
		Me.Label2.Text = "Skip The Dishes"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtSkipTheDishesCredit
		'
		Me.txtSkipTheDishesCredit.BackColor = System.Drawing.SystemColors.Window
		Me.txtSkipTheDishesCredit.Location = New System.Drawing.Point(240, 346)
		Me.txtSkipTheDishesCredit.MaxLength = 25
		Me.txtSkipTheDishesCredit.Name = "txtSkipTheDishesCredit"
		Me.txtSkipTheDishesCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtSkipTheDishesCredit.TabIndex = 53
		Me.txtSkipTheDishesCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtSkipTheDishesName
		'
		Me.txtSkipTheDishesName.Location = New System.Drawing.Point(321, 346)
		Me.txtSkipTheDishesName.MaxLength = 25
		Me.txtSkipTheDishesName.Name = "txtSkipTheDishesName"
		Me.txtSkipTheDishesName.Size = New System.Drawing.Size(177, 20)
		Me.txtSkipTheDishesName.TabIndex = 54
		Me.txtSkipTheDishesName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkUber
		'
		Me.chkUber.AutoSize = True
		Me.chkUber.Location = New System.Drawing.Point(134, 271)
		Me.chkUber.Name = "chkUber"
		Me.chkUber.Size = New System.Drawing.Size(15, 14)
		Me.chkUber.TabIndex = 36
		Me.chkUber.UseVisualStyleBackColor = True
		'
		'txtUberDebit
		'
		Me.txtUberDebit.BackColor = System.Drawing.SystemColors.Window
		Me.txtUberDebit.Location = New System.Drawing.Point(157, 268)
		Me.txtUberDebit.MaxLength = 25
		Me.txtUberDebit.Name = "txtUberDebit"
		Me.txtUberDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtUberDebit.TabIndex = 37
		Me.txtUberDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(38, 271)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(89, 17)
		Me.Label3.TabIndex = 35
		Me.Label3.Text = "Uber"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtUberCredit
		'
		Me.txtUberCredit.BackColor = System.Drawing.SystemColors.Window
		Me.txtUberCredit.Location = New System.Drawing.Point(240, 268)
		Me.txtUberCredit.MaxLength = 25
		Me.txtUberCredit.Name = "txtUberCredit"
		Me.txtUberCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtUberCredit.TabIndex = 38
		Me.txtUberCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtUberName
		'
		Me.txtUberName.Location = New System.Drawing.Point(321, 268)
		Me.txtUberName.MaxLength = 25
		Me.txtUberName.Name = "txtUberName"
		Me.txtUberName.Size = New System.Drawing.Size(177, 20)
		Me.txtUberName.TabIndex = 39
		Me.txtUberName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'LabelOtherCreditSales
		'
		Me.LabelOtherCreditSales.Location = New System.Drawing.Point(19, 374)
		Me.LabelOtherCreditSales.Name = "LabelOtherCreditSales"
		Me.LabelOtherCreditSales.Size = New System.Drawing.Size(108, 13)
		Me.LabelOtherCreditSales.TabIndex = 55
		Me.LabelOtherCreditSales.Text = "Other Credit Sales"
		Me.LabelOtherCreditSales.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtOtherCreditSalesDebit
		'
		Me.txtOtherCreditSalesDebit.BackColor = System.Drawing.SystemColors.Window
		Me.txtOtherCreditSalesDebit.Location = New System.Drawing.Point(157, 371)
		Me.txtOtherCreditSalesDebit.Name = "txtOtherCreditSalesDebit"
		Me.txtOtherCreditSalesDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtOtherCreditSalesDebit.TabIndex = 57
		Me.txtOtherCreditSalesDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkOtherCreditSales
		'
		Me.chkOtherCreditSales.AutoSize = True
		Me.chkOtherCreditSales.Location = New System.Drawing.Point(135, 374)
		Me.chkOtherCreditSales.Name = "chkOtherCreditSales"
		Me.chkOtherCreditSales.Size = New System.Drawing.Size(15, 14)
		Me.chkOtherCreditSales.TabIndex = 56
		Me.chkOtherCreditSales.UseVisualStyleBackColor = True
		'
		'txtOtherCreditSalesCredit
		'
		Me.txtOtherCreditSalesCredit.BackColor = System.Drawing.SystemColors.Window
		Me.txtOtherCreditSalesCredit.Location = New System.Drawing.Point(240, 371)
		Me.txtOtherCreditSalesCredit.Name = "txtOtherCreditSalesCredit"
		Me.txtOtherCreditSalesCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtOtherCreditSalesCredit.TabIndex = 58
		Me.txtOtherCreditSalesCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtOtherCreditSalesDescription
		'
		Me.txtOtherCreditSalesDescription.Location = New System.Drawing.Point(321, 371)
		Me.txtOtherCreditSalesDescription.MaxLength = 25
		Me.txtOtherCreditSalesDescription.Name = "txtOtherCreditSalesDescription"
		Me.txtOtherCreditSalesDescription.Size = New System.Drawing.Size(177, 20)
		Me.txtOtherCreditSalesDescription.TabIndex = 59
		Me.txtOtherCreditSalesDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtSummaryProductsDebit
		'
		Me.txtSummaryProductsDebit.BackColor = System.Drawing.SystemColors.Window
		Me.txtSummaryProductsDebit.Location = New System.Drawing.Point(157, 111)
		Me.txtSummaryProductsDebit.Name = "txtSummaryProductsDebit"
		Me.txtSummaryProductsDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtSummaryProductsDebit.TabIndex = 7
		Me.txtSummaryProductsDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_Accounting_NonProducts
		'
		Me.Label_Accounting_NonProducts.Location = New System.Drawing.Point(19, 140)
		Me.Label_Accounting_NonProducts.Name = "Label_Accounting_NonProducts"
		Me.Label_Accounting_NonProducts.Size = New System.Drawing.Size(108, 13)
		Me.Label_Accounting_NonProducts.TabIndex = 10
		Me.Label_Accounting_NonProducts.Text = "Non Products"
		Me.Label_Accounting_NonProducts.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_Accounting_Products
		'
		Me.Label_Accounting_Products.Location = New System.Drawing.Point(19, 114)
		Me.Label_Accounting_Products.Name = "Label_Accounting_Products"
		Me.Label_Accounting_Products.Size = New System.Drawing.Size(108, 13)
		Me.Label_Accounting_Products.TabIndex = 5
		Me.Label_Accounting_Products.Text = "Products"
		Me.Label_Accounting_Products.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtSummaryNonProductsDebit
		'
		Me.txtSummaryNonProductsDebit.BackColor = System.Drawing.SystemColors.Window
		Me.txtSummaryNonProductsDebit.Location = New System.Drawing.Point(157, 137)
		Me.txtSummaryNonProductsDebit.Name = "txtSummaryNonProductsDebit"
		Me.txtSummaryNonProductsDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtSummaryNonProductsDebit.TabIndex = 12
		Me.txtSummaryNonProductsDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkSummaryNonProducts
		'
		Me.chkSummaryNonProducts.AutoSize = True
		Me.chkSummaryNonProducts.Location = New System.Drawing.Point(134, 140)
		Me.chkSummaryNonProducts.Name = "chkSummaryNonProducts"
		Me.chkSummaryNonProducts.Size = New System.Drawing.Size(15, 14)
		Me.chkSummaryNonProducts.TabIndex = 11
		Me.chkSummaryNonProducts.UseVisualStyleBackColor = True
		'
		'txtSummaryProductsCredit
		'
		Me.txtSummaryProductsCredit.BackColor = System.Drawing.Color.OldLace
		Me.txtSummaryProductsCredit.Location = New System.Drawing.Point(240, 111)
		Me.txtSummaryProductsCredit.Name = "txtSummaryProductsCredit"
		Me.txtSummaryProductsCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtSummaryProductsCredit.TabIndex = 8
		Me.txtSummaryProductsCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkSummaryProducts
		'
		Me.chkSummaryProducts.AutoSize = True
		Me.chkSummaryProducts.Location = New System.Drawing.Point(134, 114)
		Me.chkSummaryProducts.Name = "chkSummaryProducts"
		Me.chkSummaryProducts.Size = New System.Drawing.Size(15, 14)
		Me.chkSummaryProducts.TabIndex = 6
		Me.chkSummaryProducts.UseVisualStyleBackColor = True
		'
		'txtSummaryNonProductsCredit
		'
		Me.txtSummaryNonProductsCredit.BackColor = System.Drawing.Color.OldLace
		Me.txtSummaryNonProductsCredit.Location = New System.Drawing.Point(240, 137)
		Me.txtSummaryNonProductsCredit.Name = "txtSummaryNonProductsCredit"
		Me.txtSummaryNonProductsCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtSummaryNonProductsCredit.TabIndex = 13
		Me.txtSummaryNonProductsCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtSummaryProductsDescription
		'
		Me.txtSummaryProductsDescription.Location = New System.Drawing.Point(321, 111)
		Me.txtSummaryProductsDescription.MaxLength = 25
		Me.txtSummaryProductsDescription.Name = "txtSummaryProductsDescription"
		Me.txtSummaryProductsDescription.Size = New System.Drawing.Size(177, 20)
		Me.txtSummaryProductsDescription.TabIndex = 9
		Me.txtSummaryProductsDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtSummaryNonProductsDescription
		'
		Me.txtSummaryNonProductsDescription.Location = New System.Drawing.Point(321, 137)
		Me.txtSummaryNonProductsDescription.MaxLength = 25
		Me.txtSummaryNonProductsDescription.Name = "txtSummaryNonProductsDescription"
		Me.txtSummaryNonProductsDescription.Size = New System.Drawing.Size(177, 20)
		Me.txtSummaryNonProductsDescription.TabIndex = 14
		Me.txtSummaryNonProductsDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'GroupBoxSyvanix
		'
		Me.GroupBoxSyvanix.Controls.Add(Me.txtSyvanixGSTDebit)
		Me.GroupBoxSyvanix.Controls.Add(Me.Label_Syvanix_PST)
		Me.GroupBoxSyvanix.Controls.Add(Me.Label_Syvanix_GST)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtSyvanixPSTDebit)
		Me.GroupBoxSyvanix.Controls.Add(Me.Label1)
		Me.GroupBoxSyvanix.Controls.Add(Me.chkSyvanixHST)
		Me.GroupBoxSyvanix.Controls.Add(Me.chkSyvanixPST)
		Me.GroupBoxSyvanix.Controls.Add(Me.lblCredit)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtSyvanixGSTCredit)
		Me.GroupBoxSyvanix.Controls.Add(Me.lblDebit)
		Me.GroupBoxSyvanix.Controls.Add(Me.chkSyvanixGST)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtSyvanixPSTCredit)
		Me.GroupBoxSyvanix.Controls.Add(Me.Label_Syvanix_HST)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtSyvanixBankDescription)
		Me.GroupBoxSyvanix.Controls.Add(Me.chkSyvanixBank)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtSyvanixHSTDebit)
		Me.GroupBoxSyvanix.Controls.Add(Me.Label_Syvanix_Bank)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtSyvanixHSTCredit)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtSyvanixBankDebit)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtSyvanixHSTDescription)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtSyvanixBankCredit)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtSyvanixGSTDescription)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtSyvanixPSTDescription)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtFoodItemsName)
		Me.GroupBoxSyvanix.Controls.Add(Me.chkPremiums)
		Me.GroupBoxSyvanix.Controls.Add(Me.Label_Premiums)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtPremiumsCredit)
		Me.GroupBoxSyvanix.Controls.Add(Me.chkNonProduct)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtPaperItemsCredit)
		Me.GroupBoxSyvanix.Controls.Add(Me.chkOperatingSupplies)
		Me.GroupBoxSyvanix.Controls.Add(Me.Label_PaperItems)
		Me.GroupBoxSyvanix.Controls.Add(Me.chkPaperItems)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtOperatingSuppliesCredit)
		Me.GroupBoxSyvanix.Controls.Add(Me.chkFoodItems)
		Me.GroupBoxSyvanix.Controls.Add(Me.Label_OperatingSupplies)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtPaperItemsName)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtNonProductCredit)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtOperatingSuppliesName)
		Me.GroupBoxSyvanix.Controls.Add(Me.Label_NonProduct)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtNonProductName)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtFoodItemsCredit)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtPremiumsName)
		Me.GroupBoxSyvanix.Controls.Add(Me.Label_FoodItems)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtNonProductDebit)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtPremiumsDebit)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtFoodItemsDebit)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtPaperItemsDebit)
		Me.GroupBoxSyvanix.Controls.Add(Me.txtOperatingSuppliesDebit)
		Me.GroupBoxSyvanix.Controls.Add(Me.Label5)
		Me.GroupBoxSyvanix.Location = New System.Drawing.Point(13, 379)
		Me.GroupBoxSyvanix.Name = "GroupBoxSyvanix"
		Me.GroupBoxSyvanix.Size = New System.Drawing.Size(519, 293)
		Me.GroupBoxSyvanix.TabIndex = 3
		Me.GroupBoxSyvanix.TabStop = False
		Me.GroupBoxSyvanix.Text = "Syvanix"
		'
		'txtSyvanixGSTDebit
		'
		Me.txtSyvanixGSTDebit.Location = New System.Drawing.Point(154, 166)
		Me.txtSyvanixGSTDebit.Name = "txtSyvanixGSTDebit"
		Me.txtSyvanixGSTDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtSyvanixGSTDebit.TabIndex = 27
		Me.txtSyvanixGSTDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_Syvanix_PST
		'
		Me.Label_Syvanix_PST.Location = New System.Drawing.Point(43, 195)
		Me.Label_Syvanix_PST.Name = "Label_Syvanix_PST"
		Me.Label_Syvanix_PST.Size = New System.Drawing.Size(83, 13)
		Me.Label_Syvanix_PST.TabIndex = 30
		Me.Label_Syvanix_PST.Text = "PST"
		Me.Label_Syvanix_PST.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_Syvanix_GST
		'
		Me.Label_Syvanix_GST.Location = New System.Drawing.Point(43, 169)
		Me.Label_Syvanix_GST.Name = "Label_Syvanix_GST"
		Me.Label_Syvanix_GST.Size = New System.Drawing.Size(83, 13)
		Me.Label_Syvanix_GST.TabIndex = 25
		Me.Label_Syvanix_GST.Text = "GST"
		Me.Label_Syvanix_GST.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtSyvanixPSTDebit
		'
		Me.txtSyvanixPSTDebit.Location = New System.Drawing.Point(154, 192)
		Me.txtSyvanixPSTDebit.Name = "txtSyvanixPSTDebit"
		Me.txtSyvanixPSTDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtSyvanixPSTDebit.TabIndex = 32
		Me.txtSyvanixPSTDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkSyvanixHST
		'
		Me.chkSyvanixHST.AutoSize = True
		Me.chkSyvanixHST.Location = New System.Drawing.Point(132, 221)
		Me.chkSyvanixHST.Name = "chkSyvanixHST"
		Me.chkSyvanixHST.Size = New System.Drawing.Size(15, 14)
		Me.chkSyvanixHST.TabIndex = 36
		Me.chkSyvanixHST.UseVisualStyleBackColor = True
		Me.chkSyvanixHST.Visible = False
		'
		'chkSyvanixPST
		'
		Me.chkSyvanixPST.AutoSize = True
		Me.chkSyvanixPST.Location = New System.Drawing.Point(132, 195)
		Me.chkSyvanixPST.Name = "chkSyvanixPST"
		Me.chkSyvanixPST.Size = New System.Drawing.Size(15, 14)
		Me.chkSyvanixPST.TabIndex = 31
		Me.chkSyvanixPST.UseVisualStyleBackColor = True
		Me.chkSyvanixPST.Visible = False
		'
		'txtSyvanixGSTCredit
		'
		Me.txtSyvanixGSTCredit.Location = New System.Drawing.Point(238, 166)
		Me.txtSyvanixGSTCredit.Name = "txtSyvanixGSTCredit"
		Me.txtSyvanixGSTCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtSyvanixGSTCredit.TabIndex = 28
		Me.txtSyvanixGSTCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkSyvanixGST
		'
		Me.chkSyvanixGST.AutoSize = True
		Me.chkSyvanixGST.Location = New System.Drawing.Point(132, 169)
		Me.chkSyvanixGST.Name = "chkSyvanixGST"
		Me.chkSyvanixGST.Size = New System.Drawing.Size(15, 14)
		Me.chkSyvanixGST.TabIndex = 26
		Me.chkSyvanixGST.UseVisualStyleBackColor = True
		Me.chkSyvanixGST.Visible = False
		'
		'txtSyvanixPSTCredit
		'
		Me.txtSyvanixPSTCredit.Location = New System.Drawing.Point(238, 192)
		Me.txtSyvanixPSTCredit.Name = "txtSyvanixPSTCredit"
		Me.txtSyvanixPSTCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtSyvanixPSTCredit.TabIndex = 33
		Me.txtSyvanixPSTCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_Syvanix_HST
		'
		Me.Label_Syvanix_HST.Location = New System.Drawing.Point(43, 221)
		Me.Label_Syvanix_HST.Name = "Label_Syvanix_HST"
		Me.Label_Syvanix_HST.Size = New System.Drawing.Size(83, 13)
		Me.Label_Syvanix_HST.TabIndex = 35
		Me.Label_Syvanix_HST.Text = "HST"
		Me.Label_Syvanix_HST.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtSyvanixBankDescription
		'
		Me.txtSyvanixBankDescription.Location = New System.Drawing.Point(320, 256)
		Me.txtSyvanixBankDescription.MaxLength = 25
		Me.txtSyvanixBankDescription.Name = "txtSyvanixBankDescription"
		Me.txtSyvanixBankDescription.Size = New System.Drawing.Size(177, 20)
		Me.txtSyvanixBankDescription.TabIndex = 45
		Me.txtSyvanixBankDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkSyvanixBank
		'
		Me.chkSyvanixBank.AutoSize = True
		Me.chkSyvanixBank.Location = New System.Drawing.Point(131, 259)
		Me.chkSyvanixBank.Name = "chkSyvanixBank"
		Me.chkSyvanixBank.Size = New System.Drawing.Size(15, 14)
		Me.chkSyvanixBank.TabIndex = 42
		Me.chkSyvanixBank.UseVisualStyleBackColor = True
		Me.chkSyvanixBank.Visible = False
		'
		'txtSyvanixHSTDebit
		'
		Me.txtSyvanixHSTDebit.Location = New System.Drawing.Point(154, 218)
		Me.txtSyvanixHSTDebit.Name = "txtSyvanixHSTDebit"
		Me.txtSyvanixHSTDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtSyvanixHSTDebit.TabIndex = 37
		Me.txtSyvanixHSTDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_Syvanix_Bank
		'
		Me.Label_Syvanix_Bank.Location = New System.Drawing.Point(42, 259)
		Me.Label_Syvanix_Bank.Name = "Label_Syvanix_Bank"
		Me.Label_Syvanix_Bank.Size = New System.Drawing.Size(83, 13)
		Me.Label_Syvanix_Bank.TabIndex = 41
		Me.Label_Syvanix_Bank.Text = "Syvanix Bank"
		Me.Label_Syvanix_Bank.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtSyvanixHSTCredit
		'
		Me.txtSyvanixHSTCredit.Location = New System.Drawing.Point(238, 218)
		Me.txtSyvanixHSTCredit.Name = "txtSyvanixHSTCredit"
		Me.txtSyvanixHSTCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtSyvanixHSTCredit.TabIndex = 38
		Me.txtSyvanixHSTCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtSyvanixBankDebit
		'
		Me.txtSyvanixBankDebit.Location = New System.Drawing.Point(155, 256)
		Me.txtSyvanixBankDebit.Name = "txtSyvanixBankDebit"
		Me.txtSyvanixBankDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtSyvanixBankDebit.TabIndex = 43
		Me.txtSyvanixBankDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtSyvanixHSTDescription
		'
		Me.txtSyvanixHSTDescription.Location = New System.Drawing.Point(320, 218)
		Me.txtSyvanixHSTDescription.MaxLength = 25
		Me.txtSyvanixHSTDescription.Name = "txtSyvanixHSTDescription"
		Me.txtSyvanixHSTDescription.Size = New System.Drawing.Size(177, 20)
		Me.txtSyvanixHSTDescription.TabIndex = 39
		Me.txtSyvanixHSTDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtSyvanixBankCredit
		'
		Me.txtSyvanixBankCredit.Location = New System.Drawing.Point(237, 256)
		Me.txtSyvanixBankCredit.Name = "txtSyvanixBankCredit"
		Me.txtSyvanixBankCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtSyvanixBankCredit.TabIndex = 44
		Me.txtSyvanixBankCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtSyvanixGSTDescription
		'
		Me.txtSyvanixGSTDescription.Location = New System.Drawing.Point(320, 166)
		Me.txtSyvanixGSTDescription.MaxLength = 25
		Me.txtSyvanixGSTDescription.Name = "txtSyvanixGSTDescription"
		Me.txtSyvanixGSTDescription.Size = New System.Drawing.Size(177, 20)
		Me.txtSyvanixGSTDescription.TabIndex = 29
		Me.txtSyvanixGSTDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtSyvanixPSTDescription
		'
		Me.txtSyvanixPSTDescription.Location = New System.Drawing.Point(320, 192)
		Me.txtSyvanixPSTDescription.MaxLength = 25
		Me.txtSyvanixPSTDescription.Name = "txtSyvanixPSTDescription"
		Me.txtSyvanixPSTDescription.Size = New System.Drawing.Size(177, 20)
		Me.txtSyvanixPSTDescription.TabIndex = 34
		Me.txtSyvanixPSTDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkPremiums
		'
		Me.chkPremiums.AutoSize = True
		Me.chkPremiums.Location = New System.Drawing.Point(131, 143)
		Me.chkPremiums.Name = "chkPremiums"
		Me.chkPremiums.Size = New System.Drawing.Size(15, 14)
		Me.chkPremiums.TabIndex = 21
		Me.chkPremiums.UseVisualStyleBackColor = True
		Me.chkPremiums.Visible = False
		'
		'chkNonProduct
		'
		Me.chkNonProduct.AutoSize = True
		Me.chkNonProduct.Location = New System.Drawing.Point(131, 117)
		Me.chkNonProduct.Name = "chkNonProduct"
		Me.chkNonProduct.Size = New System.Drawing.Size(15, 14)
		Me.chkNonProduct.TabIndex = 16
		Me.chkNonProduct.UseVisualStyleBackColor = True
		Me.chkNonProduct.Visible = False
		'
		'chkOperatingSupplies
		'
		Me.chkOperatingSupplies.AutoSize = True
		Me.chkOperatingSupplies.Location = New System.Drawing.Point(131, 91)
		Me.chkOperatingSupplies.Name = "chkOperatingSupplies"
		Me.chkOperatingSupplies.Size = New System.Drawing.Size(15, 14)
		Me.chkOperatingSupplies.TabIndex = 11
		Me.chkOperatingSupplies.UseVisualStyleBackColor = True
		Me.chkOperatingSupplies.Visible = False
		'
		'chkPaperItems
		'
		Me.chkPaperItems.AutoSize = True
		Me.chkPaperItems.Location = New System.Drawing.Point(131, 64)
		Me.chkPaperItems.Name = "chkPaperItems"
		Me.chkPaperItems.Size = New System.Drawing.Size(15, 14)
		Me.chkPaperItems.TabIndex = 6
		Me.chkPaperItems.UseVisualStyleBackColor = True
		Me.chkPaperItems.Visible = False
		'
		'chkFoodItems
		'
		Me.chkFoodItems.AutoSize = True
		Me.chkFoodItems.Location = New System.Drawing.Point(131, 39)
		Me.chkFoodItems.Name = "chkFoodItems"
		Me.chkFoodItems.Size = New System.Drawing.Size(15, 14)
		Me.chkFoodItems.TabIndex = 1
		Me.chkFoodItems.UseVisualStyleBackColor = True
		Me.chkFoodItems.Visible = False
		'
		'Label5
		'
		Me.Label5.Location = New System.Drawing.Point(38, 234)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(465, 30)
		Me.Label5.TabIndex = 40
		Me.Label5.Text = "____________________________________________________________________________"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.lblSales)
		Me.GroupBox1.Location = New System.Drawing.Point(34, 83)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(122, 61)
		Me.GroupBox1.TabIndex = 2
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Accounting Summary"
		'
		'lblSales
		'
		Me.lblSales.AutoSize = True
		Me.lblSales.Location = New System.Drawing.Point(19, 27)
		Me.lblSales.Name = "lblSales"
		Me.lblSales.Size = New System.Drawing.Size(39, 13)
		Me.lblSales.TabIndex = 26
		Me.lblSales.Text = "(Sales)"
		'
		'lblDeposits
		'
		Me.lblDeposits.AutoSize = True
		Me.lblDeposits.Location = New System.Drawing.Point(53, 182)
		Me.lblDeposits.Name = "lblDeposits"
		Me.lblDeposits.Size = New System.Drawing.Size(54, 13)
		Me.lblDeposits.TabIndex = 25
		Me.lblDeposits.Text = "(Deposits)"
		'
		'GroupBoxSales
		'
		Me.GroupBoxSales.Controls.Add(Me.chkDoorDash)
		Me.GroupBoxSales.Controls.Add(Me.txtDoorDashDebit)
		Me.GroupBoxSales.Controls.Add(Me.LabelDoorDash)
		Me.GroupBoxSales.Controls.Add(Me.txtDoorDashCredit)
		Me.GroupBoxSales.Controls.Add(Me.txtDoorDashDescription)
		Me.GroupBoxSales.Controls.Add(Me.txtDeposit1Name2)
		Me.GroupBoxSales.Controls.Add(Me.Label_Bank12)
		Me.GroupBoxSales.Controls.Add(Me.txtMcDeliveryName)
		Me.GroupBoxSales.Controls.Add(Me.chkSkipTheDishes)
		Me.GroupBoxSales.Controls.Add(Me.chkGiftCard)
		Me.GroupBoxSales.Controls.Add(Me.chkUber)
		Me.GroupBoxSales.Controls.Add(Me.chkMcDelivery)
		Me.GroupBoxSales.Controls.Add(Me.lblDescription)
		Me.GroupBoxSales.Controls.Add(Me.txtUberDebit)
		Me.GroupBoxSales.Controls.Add(Me.txtGSTCredit)
		Me.GroupBoxSales.Controls.Add(Me.lblDebit2)
		Me.GroupBoxSales.Controls.Add(Me.txtDepositBankDebit)
		Me.GroupBoxSales.Controls.Add(Me.txtPSTCredit)
		Me.GroupBoxSales.Controls.Add(Me.txtSkipTheDishesDebit)
		Me.GroupBoxSales.Controls.Add(Me.txtGiftCardDebit)
		Me.GroupBoxSales.Controls.Add(Me.lblCredit2)
		Me.GroupBoxSales.Controls.Add(Me.txtMcDeliveryCredit)
		Me.GroupBoxSales.Controls.Add(Me.Label3)
		Me.GroupBoxSales.Controls.Add(Me.Label2)
		Me.GroupBoxSales.Controls.Add(Me.Label_McDelivery)
		Me.GroupBoxSales.Controls.Add(Me.txtMcDeliveryDebit)
		Me.GroupBoxSales.Controls.Add(Me.txtUberCredit)
		Me.GroupBoxSales.Controls.Add(Me.txtGiftCardName)
		Me.GroupBoxSales.Controls.Add(Me.txtGiftCardCredit)
		Me.GroupBoxSales.Controls.Add(Me.txtSkipTheDishesCredit)
		Me.GroupBoxSales.Controls.Add(Me.Label_GiftCard)
		Me.GroupBoxSales.Controls.Add(Me.txtUberName)
		Me.GroupBoxSales.Controls.Add(Me.txtSkipTheDishesName)
		Me.GroupBoxSales.Controls.Add(Me.txtSummaryProductsDescription)
		Me.GroupBoxSales.Controls.Add(Me.txtOtherCreditSalesDescription)
		Me.GroupBoxSales.Controls.Add(Me.Label_PST)
		Me.GroupBoxSales.Controls.Add(Me.txtOtherCreditSalesCredit)
		Me.GroupBoxSales.Controls.Add(Me.Label_GST)
		Me.GroupBoxSales.Controls.Add(Me.chkOtherCreditSales)
		Me.GroupBoxSales.Controls.Add(Me.LabelOtherCreditSales)
		Me.GroupBoxSales.Controls.Add(Me.chkDonation)
		Me.GroupBoxSales.Controls.Add(Me.txtOtherCreditSalesDebit)
		Me.GroupBoxSales.Controls.Add(Me.txtSummaryNonProductsDescription)
		Me.GroupBoxSales.Controls.Add(Me.txtDonationDebit)
		Me.GroupBoxSales.Controls.Add(Me.chkHST)
		Me.GroupBoxSales.Controls.Add(Me.Label_Donation)
		Me.GroupBoxSales.Controls.Add(Me.txtPSTName)
		Me.GroupBoxSales.Controls.Add(Me.txtDonationCredit)
		Me.GroupBoxSales.Controls.Add(Me.chkPST)
		Me.GroupBoxSales.Controls.Add(Me.txtDonationName)
		Me.GroupBoxSales.Controls.Add(Me.txtGSTName)
		Me.GroupBoxSales.Controls.Add(Me.Label_OverShort)
		Me.GroupBoxSales.Controls.Add(Me.txtSummaryNonProductsCredit)
		Me.GroupBoxSales.Controls.Add(Me.txtOverShortCredit)
		Me.GroupBoxSales.Controls.Add(Me.txtSummaryProductsDebit)
		Me.GroupBoxSales.Controls.Add(Me.txtOverShortDebit)
		Me.GroupBoxSales.Controls.Add(Me.txtGSTDebit)
		Me.GroupBoxSales.Controls.Add(Me.chkOverShort)
		Me.GroupBoxSales.Controls.Add(Me.txtHSTName)
		Me.GroupBoxSales.Controls.Add(Me.txtOverShortName)
		Me.GroupBoxSales.Controls.Add(Me.chkSummaryProducts)
		Me.GroupBoxSales.Controls.Add(Me.Label_Accounting_NonProducts)
		Me.GroupBoxSales.Controls.Add(Me.chkGST)
		Me.GroupBoxSales.Controls.Add(Me.txtHSTCredit)
		Me.GroupBoxSales.Controls.Add(Me.txtSummaryProductsCredit)
		Me.GroupBoxSales.Controls.Add(Me.Label_Accounting_Products)
		Me.GroupBoxSales.Controls.Add(Me.txtPSTDebit)
		Me.GroupBoxSales.Controls.Add(Me.txtHSTDebit)
		Me.GroupBoxSales.Controls.Add(Me.chkSummaryNonProducts)
		Me.GroupBoxSales.Controls.Add(Me.Label_HST)
		Me.GroupBoxSales.Controls.Add(Me.txtSummaryNonProductsDebit)
		Me.GroupBoxSales.Controls.Add(Me.Label6)
		Me.GroupBoxSales.Location = New System.Drawing.Point(538, 33)
		Me.GroupBoxSales.Name = "GroupBoxSales"
		Me.GroupBoxSales.Size = New System.Drawing.Size(520, 432)
		Me.GroupBoxSales.TabIndex = 2
		Me.GroupBoxSales.TabStop = False
		Me.GroupBoxSales.Text = "Accounting Summary Sales"
		'
		'chkDoorDash
		'
		Me.chkDoorDash.AutoSize = True
		Me.chkDoorDash.Location = New System.Drawing.Point(134, 400)
		Me.chkDoorDash.Name = "chkDoorDash"
		Me.chkDoorDash.Size = New System.Drawing.Size(15, 14)
		Me.chkDoorDash.TabIndex = 63
		Me.chkDoorDash.UseVisualStyleBackColor = True
		'
		'txtDoorDashDebit
		'
		Me.txtDoorDashDebit.BackColor = System.Drawing.SystemColors.Window
		Me.txtDoorDashDebit.Location = New System.Drawing.Point(157, 397)
		Me.txtDoorDashDebit.MaxLength = 25
		Me.txtDoorDashDebit.Name = "txtDoorDashDebit"
		Me.txtDoorDashDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtDoorDashDebit.TabIndex = 64
		Me.txtDoorDashDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'LabelDoorDash
		'
		Me.LabelDoorDash.Location = New System.Drawing.Point(38, 400)
		Me.LabelDoorDash.Name = "LabelDoorDash"
		Me.LabelDoorDash.Size = New System.Drawing.Size(89, 17)
		Me.LabelDoorDash.TabIndex = 62
		Me.LabelDoorDash.Text = "Door Dash"
		Me.LabelDoorDash.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtDoorDashCredit
		'
		Me.txtDoorDashCredit.BackColor = System.Drawing.SystemColors.Window
		Me.txtDoorDashCredit.Location = New System.Drawing.Point(240, 397)
		Me.txtDoorDashCredit.MaxLength = 25
		Me.txtDoorDashCredit.Name = "txtDoorDashCredit"
		Me.txtDoorDashCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtDoorDashCredit.TabIndex = 65
		Me.txtDoorDashCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtDoorDashDescription
		'
		Me.txtDoorDashDescription.Location = New System.Drawing.Point(321, 397)
		Me.txtDoorDashDescription.MaxLength = 25
		Me.txtDoorDashDescription.Name = "txtDoorDashDescription"
		Me.txtDoorDashDescription.Size = New System.Drawing.Size(177, 20)
		Me.txtDoorDashDescription.TabIndex = 66
		Me.txtDoorDashDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtDeposit1Name2
		'
		Me.txtDeposit1Name2.Location = New System.Drawing.Point(321, 50)
		Me.txtDeposit1Name2.MaxLength = 25
		Me.txtDeposit1Name2.Name = "txtDeposit1Name2"
		Me.txtDeposit1Name2.Size = New System.Drawing.Size(177, 20)
		Me.txtDeposit1Name2.TabIndex = 61
		Me.txtDeposit1Name2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_Bank12
		'
		Me.Label_Bank12.Location = New System.Drawing.Point(6, 50)
		Me.Label_Bank12.Name = "Label_Bank12"
		Me.Label_Bank12.Size = New System.Drawing.Size(143, 20)
		Me.Label_Bank12.TabIndex = 60
		Me.Label_Bank12.Text = "Summary From Deposits"
		Me.Label_Bank12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label6
		'
		Me.Label6.Location = New System.Drawing.Point(33, 64)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(465, 30)
		Me.Label6.TabIndex = 30
		Me.Label6.Text = "____________________________________________________________________________"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'chkSales
		'
		Me.chkSales.AutoSize = True
		Me.chkSales.Location = New System.Drawing.Point(695, 28)
		Me.chkSales.Name = "chkSales"
		Me.chkSales.Size = New System.Drawing.Size(158, 17)
		Me.chkSales.TabIndex = 1
		Me.chkSales.Text = "Export Sales To Accounting"
		Me.chkSales.UseVisualStyleBackColor = True
		'
		'chkTrue
		'
		Me.chkTrue.AutoSize = True
		Me.chkTrue.Checked = True
		Me.chkTrue.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkTrue.Location = New System.Drawing.Point(34, 37)
		Me.chkTrue.Name = "chkTrue"
		Me.chkTrue.Size = New System.Drawing.Size(15, 14)
		Me.chkTrue.TabIndex = 45
		Me.chkTrue.TabStop = False
		Me.chkTrue.UseVisualStyleBackColor = True
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.chkTrue)
		Me.GroupBox2.Controls.Add(Me.GroupBox1)
		Me.GroupBox2.Controls.Add(Me.lblDeposits)
		Me.GroupBox2.Controls.Add(Me.txtMcDonationDebit)
		Me.GroupBox2.Controls.Add(Me.chkMcDonation)
		Me.GroupBox2.Controls.Add(Me.Label_McDonation)
		Me.GroupBox2.Controls.Add(Me.txtMcDonationCredit)
		Me.GroupBox2.Controls.Add(Me.txtMcDonationName)
		Me.GroupBox2.Enabled = False
		Me.GroupBox2.Location = New System.Drawing.Point(1179, 55)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(554, 266)
		Me.GroupBox2.TabIndex = 46
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Disabled"
		'
		'GroupBoxUnbalance
		'
		Me.GroupBoxUnbalance.Controls.Add(Me.lblDescription3)
		Me.GroupBoxUnbalance.Controls.Add(Me.lblCredit3)
		Me.GroupBoxUnbalance.Controls.Add(Me.lblDebit3)
		Me.GroupBoxUnbalance.Controls.Add(Me.txtDifferenceDescription)
		Me.GroupBoxUnbalance.Controls.Add(Me.LabelDifference)
		Me.GroupBoxUnbalance.Controls.Add(Me.txtDifferenceDebit)
		Me.GroupBoxUnbalance.Controls.Add(Me.txtDifferenceCredit)
		Me.GroupBoxUnbalance.Enabled = False
		Me.GroupBoxUnbalance.Location = New System.Drawing.Point(538, 480)
		Me.GroupBoxUnbalance.Name = "GroupBoxUnbalance"
		Me.GroupBoxUnbalance.Size = New System.Drawing.Size(520, 103)
		Me.GroupBoxUnbalance.TabIndex = 5
		Me.GroupBoxUnbalance.TabStop = False
		Me.GroupBoxUnbalance.Text = "Unbalance"
		'
		'lblDescription3
		'
		Me.lblDescription3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDescription3.Location = New System.Drawing.Point(297, 34)
		Me.lblDescription3.Name = "lblDescription3"
		Me.lblDescription3.Size = New System.Drawing.Size(177, 23)
		Me.lblDescription3.TabIndex = 47
		Me.lblDescription3.Text = "Description"
		Me.lblDescription3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblCredit3
		'
		Me.lblCredit3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCredit3.Location = New System.Drawing.Point(215, 34)
		Me.lblCredit3.Name = "lblCredit3"
		Me.lblCredit3.Size = New System.Drawing.Size(77, 23)
		Me.lblCredit3.TabIndex = 45
		Me.lblCredit3.Text = "Credit"
		Me.lblCredit3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblDebit3
		'
		Me.lblDebit3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDebit3.Location = New System.Drawing.Point(133, 34)
		Me.lblDebit3.Name = "lblDebit3"
		Me.lblDebit3.Size = New System.Drawing.Size(77, 23)
		Me.lblDebit3.TabIndex = 46
		Me.lblDebit3.Text = "Debit"
		Me.lblDebit3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'txtDifferenceDescription
		'
		Me.txtDifferenceDescription.Location = New System.Drawing.Point(297, 60)
		Me.txtDifferenceDescription.MaxLength = 25
		Me.txtDifferenceDescription.Name = "txtDifferenceDescription"
		Me.txtDifferenceDescription.Size = New System.Drawing.Size(177, 20)
		Me.txtDifferenceDescription.TabIndex = 4
		Me.txtDifferenceDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'LabelDifference
		'
		Me.LabelDifference.Location = New System.Drawing.Point(14, 63)
		Me.LabelDifference.Name = "LabelDifference"
		Me.LabelDifference.Size = New System.Drawing.Size(109, 17)
		Me.LabelDifference.TabIndex = 0
		Me.LabelDifference.Text = "Unbalance GL"
		Me.LabelDifference.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtDifferenceDebit
		'
		Me.txtDifferenceDebit.Location = New System.Drawing.Point(132, 60)
		Me.txtDifferenceDebit.Name = "txtDifferenceDebit"
		Me.txtDifferenceDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtDifferenceDebit.TabIndex = 2
		Me.txtDifferenceDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtDifferenceCredit
		'
		Me.txtDifferenceCredit.Location = New System.Drawing.Point(214, 60)
		Me.txtDifferenceCredit.Name = "txtDifferenceCredit"
		Me.txtDifferenceCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtDifferenceCredit.TabIndex = 3
		Me.txtDifferenceCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkDifferenceEnable
		'
		Me.chkDifferenceEnable.AutoSize = True
		Me.chkDifferenceEnable.Location = New System.Drawing.Point(646, 480)
		Me.chkDifferenceEnable.Name = "chkDifferenceEnable"
		Me.chkDifferenceEnable.Size = New System.Drawing.Size(183, 17)
		Me.chkDifferenceEnable.TabIndex = 4
		Me.chkDifferenceEnable.Text = "Put Sales Unbalance in Other GL"
		Me.chkDifferenceEnable.UseVisualStyleBackColor = True
		'
		'chkGiftCardsOnly
		'
		Me.chkGiftCardsOnly.AutoSize = True
		Me.chkGiftCardsOnly.Location = New System.Drawing.Point(878, 28)
		Me.chkGiftCardsOnly.Name = "chkGiftCardsOnly"
		Me.chkGiftCardsOnly.Size = New System.Drawing.Size(129, 17)
		Me.chkGiftCardsOnly.TabIndex = 47
		Me.chkGiftCardsOnly.Text = "Export Only Gift Cards"
		Me.chkGiftCardsOnly.UseVisualStyleBackColor = True
		'
		'txtOtherPaymentsCredit
		'
		Me.txtOtherPaymentsCredit.BackColor = System.Drawing.SystemColors.Window
		Me.txtOtherPaymentsCredit.Location = New System.Drawing.Point(239, 270)
		Me.txtOtherPaymentsCredit.MaxLength = 25
		Me.txtOtherPaymentsCredit.Name = "txtOtherPaymentsCredit"
		Me.txtOtherPaymentsCredit.Size = New System.Drawing.Size(77, 20)
		Me.txtOtherPaymentsCredit.TabIndex = 90
		Me.txtOtherPaymentsCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label_OtherPayment
		'
		Me.Label_OtherPayment.Location = New System.Drawing.Point(44, 273)
		Me.Label_OtherPayment.Name = "Label_OtherPayment"
		Me.Label_OtherPayment.Size = New System.Drawing.Size(84, 17)
		Me.Label_OtherPayment.TabIndex = 87
		Me.Label_OtherPayment.Text = "Other Payments"
		Me.Label_OtherPayment.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtOtherPaymentsName
		'
		Me.txtOtherPaymentsName.Location = New System.Drawing.Point(320, 270)
		Me.txtOtherPaymentsName.MaxLength = 25
		Me.txtOtherPaymentsName.Name = "txtOtherPaymentsName"
		Me.txtOtherPaymentsName.Size = New System.Drawing.Size(177, 20)
		Me.txtOtherPaymentsName.TabIndex = 91
		Me.txtOtherPaymentsName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtOtherPaymentsDebit
		'
		Me.txtOtherPaymentsDebit.BackColor = System.Drawing.Color.OldLace
		Me.txtOtherPaymentsDebit.Location = New System.Drawing.Point(158, 270)
		Me.txtOtherPaymentsDebit.MaxLength = 25
		Me.txtOtherPaymentsDebit.Name = "txtOtherPaymentsDebit"
		Me.txtOtherPaymentsDebit.Size = New System.Drawing.Size(77, 20)
		Me.txtOtherPaymentsDebit.TabIndex = 89
		Me.txtOtherPaymentsDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkOtherPayments
		'
		Me.chkOtherPayments.AutoSize = True
		Me.chkOtherPayments.Location = New System.Drawing.Point(135, 273)
		Me.chkOtherPayments.Name = "chkOtherPayments"
		Me.chkOtherPayments.Size = New System.Drawing.Size(15, 14)
		Me.chkOtherPayments.TabIndex = 88
		Me.chkOtherPayments.UseVisualStyleBackColor = True
		'
		'frmChartOfAccounts
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(1069, 700)
		Me.Controls.Add(Me.chkDifferenceEnable)
		Me.Controls.Add(Me.chkGiftCardsOnly)
		Me.Controls.Add(Me.GroupBoxUnbalance)
		Me.Controls.Add(Me.chkSales)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.GroupBoxSales)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Controls.Add(Me.StatusStrip1)
		Me.Controls.Add(Me.GroupBoxSyvanix)
		Me.Controls.Add(Me.GroupBoxDeposits)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmChartOfAccounts"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Chart Of Accounts"
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		Me.StatusStrip1.ResumeLayout(False)
		Me.StatusStrip1.PerformLayout()
		Me.GroupBoxDeposits.ResumeLayout(False)
		Me.GroupBoxDeposits.PerformLayout()
		Me.GroupBoxSyvanix.ResumeLayout(False)
		Me.GroupBoxSyvanix.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.GroupBoxSales.ResumeLayout(False)
		Me.GroupBoxSales.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.GroupBoxUnbalance.ResumeLayout(False)
		Me.GroupBoxUnbalance.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
