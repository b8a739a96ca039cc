<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuCompanies = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewCompany = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportStores = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChartOfAccounts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportedToAcomba = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCompaniesSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuModules = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAccountingSummary = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSyvanixInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClearView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClearviewSession = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClearViewSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMFA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTransfers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCashSheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLabourAdjustments = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdministration = New System.Windows.Forms.ToolStripMenuItem()
        Me.cboLanguage = New System.Windows.Forms.ToolStripComboBox()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblClearviewSession = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label_Tolerence = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTolerence = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblDebugMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCompanies, Me.mnuModules, Me.mnuClearView, Me.mnuTools, Me.mnuAdministration, Me.cboLanguage})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1008, 27)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuCompanies
        '
        Me.mnuCompanies.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewCompany, Me.mnuImportStores, Me.mnuChartOfAccounts, Me.mnuExportedToAcomba, Me.mnuCompaniesSeparator})
        Me.mnuCompanies.Name = "mnuCompanies"
        Me.mnuCompanies.Size = New System.Drawing.Size(77, 23)
        Me.mnuCompanies.Text = "Companies"
        '
        'mnuNewCompany
        '
        Me.mnuNewCompany.Name = "mnuNewCompany"
        Me.mnuNewCompany.Size = New System.Drawing.Size(250, 22)
        Me.mnuNewCompany.Text = "New Company..."
        '
        'mnuImportStores
        '
        Me.mnuImportStores.Name = "mnuImportStores"
        Me.mnuImportStores.Size = New System.Drawing.Size(250, 22)
        Me.mnuImportStores.Text = "Import Stores from ClearView"
        '
        'mnuChartOfAccounts
        '
        Me.mnuChartOfAccounts.Name = "mnuChartOfAccounts"
        Me.mnuChartOfAccounts.Size = New System.Drawing.Size(250, 22)
        Me.mnuChartOfAccounts.Text = "Chart of Accounts"
        '
        'mnuExportedToAcomba
        '
        Me.mnuExportedToAcomba.Name = "mnuExportedToAcomba"
        Me.mnuExportedToAcomba.Size = New System.Drawing.Size(250, 22)
        Me.mnuExportedToAcomba.Text = "Files Exported to Acomba"
        '
        'mnuCompaniesSeparator
        '
        Me.mnuCompaniesSeparator.Name = "mnuCompaniesSeparator"
        Me.mnuCompaniesSeparator.Size = New System.Drawing.Size(247, 6)
        '
        'mnuModules
        '
        Me.mnuModules.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAccountingSummary, Me.mnuSyvanixInvoice})
        Me.mnuModules.Name = "mnuModules"
        Me.mnuModules.Size = New System.Drawing.Size(65, 23)
        Me.mnuModules.Text = "Modules"
        '
        'mnuAccountingSummary
        '
        Me.mnuAccountingSummary.Enabled = False
        Me.mnuAccountingSummary.Name = "mnuAccountingSummary"
        Me.mnuAccountingSummary.Size = New System.Drawing.Size(200, 22)
        Me.mnuAccountingSummary.Text = "Accounting Summary"
        '
        'mnuSyvanixInvoice
        '
        Me.mnuSyvanixInvoice.Enabled = False
        Me.mnuSyvanixInvoice.Name = "mnuSyvanixInvoice"
        Me.mnuSyvanixInvoice.Size = New System.Drawing.Size(200, 22)
        Me.mnuSyvanixInvoice.Text = "Martin Syvanix Invoices"
        '
        'mnuClearView
        '
        Me.mnuClearView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuClearviewSession, Me.mnuClearViewSettings, Me.mnuMFA})
        Me.mnuClearView.Name = "mnuClearView"
        Me.mnuClearView.Size = New System.Drawing.Size(71, 23)
        Me.mnuClearView.Text = "ClearView"
        '
        'mnuClearviewSession
        '
        Me.mnuClearviewSession.Name = "mnuClearviewSession"
        Me.mnuClearviewSession.Size = New System.Drawing.Size(180, 22)
        Me.mnuClearviewSession.Text = "Session"
        '
        'mnuClearViewSettings
        '
        Me.mnuClearViewSettings.Name = "mnuClearViewSettings"
        Me.mnuClearViewSettings.Size = New System.Drawing.Size(180, 22)
        Me.mnuClearViewSettings.Text = "Settings"
        '
        'mnuMFA
        '
        Me.mnuMFA.Name = "mnuMFA"
        Me.mnuMFA.Size = New System.Drawing.Size(180, 22)
        Me.mnuMFA.Text = "MFA Card"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTransfers, Me.mnuCashSheet, Me.mnuLabourAdjustments})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(46, 23)
        Me.mnuTools.Text = "Tools"
        '
        'mnuTransfers
        '
        Me.mnuTransfers.Name = "mnuTransfers"
        Me.mnuTransfers.Size = New System.Drawing.Size(190, 22)
        Me.mnuTransfers.Text = "Transfers"
        '
        'mnuCashSheet
        '
        Me.mnuCashSheet.Name = "mnuCashSheet"
        Me.mnuCashSheet.Size = New System.Drawing.Size(190, 22)
        Me.mnuCashSheet.Text = "Cash Sheet"
        '
        'mnuLabourAdjustments
        '
        Me.mnuLabourAdjustments.Name = "mnuLabourAdjustments"
        Me.mnuLabourAdjustments.Size = New System.Drawing.Size(190, 22)
        Me.mnuLabourAdjustments.Text = "Labour Adjustments"
        '
        'mnuAdministration
        '
        Me.mnuAdministration.Name = "mnuAdministration"
        Me.mnuAdministration.Size = New System.Drawing.Size(98, 23)
        Me.mnuAdministration.Text = "Administration"
        '
        'cboLanguage
        '
        Me.cboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguage.Items.AddRange(New Object() {"English", "French"})
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.Size = New System.Drawing.Size(100, 23)
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus, Me.lblClearviewSession, Me.Label_Tolerence, Me.lblTolerence, Me.lblDebugMode})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 707)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1008, 22)
        Me.StatusStrip.TabIndex = 1
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(700, 17)
        Me.lblStatus.Spring = True
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblClearviewSession
        '
        Me.lblClearviewSession.Name = "lblClearviewSession"
        Me.lblClearviewSession.Size = New System.Drawing.Size(150, 17)
        Me.lblClearviewSession.Text = "ClearView: Not Connected"
        '
        'Label_Tolerence
        '
        Me.Label_Tolerence.Name = "Label_Tolerence"
        Me.Label_Tolerence.Size = New System.Drawing.Size(60, 17)
        Me.Label_Tolerence.Text = "Tolerance:"
        '
        'lblTolerence
        '
        Me.lblTolerence.Name = "lblTolerence"
        Me.lblTolerence.Size = New System.Drawing.Size(13, 17)
        Me.lblTolerence.Text = "0"
        '
        'lblDebugMode
        '
        Me.lblDebugMode.BackColor = System.Drawing.Color.Yellow
        Me.lblDebugMode.Name = "lblDebugMode"
        Me.lblDebugMode.Size = New System.Drawing.Size(70, 17)
        Me.lblDebugMode.Text = "Debug Log"
        Me.lblDebugMode.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.Text = "GarneRen"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents mnuCompanies As ToolStripMenuItem
    Friend WithEvents mnuNewCompany As ToolStripMenuItem
    Friend WithEvents mnuImportStores As ToolStripMenuItem
    Friend WithEvents mnuChartOfAccounts As ToolStripMenuItem
    Friend WithEvents mnuExportedToAcomba As ToolStripMenuItem
    Friend WithEvents mnuCompaniesSeparator As ToolStripSeparator
    Friend WithEvents mnuModules As ToolStripMenuItem
    Friend WithEvents mnuAccountingSummary As ToolStripMenuItem
    Friend WithEvents mnuSyvanixInvoice As ToolStripMenuItem
    Friend WithEvents mnuClearView As ToolStripMenuItem
    Friend WithEvents mnuClearviewSession As ToolStripMenuItem
    Friend WithEvents mnuClearViewSettings As ToolStripMenuItem
    Friend WithEvents mnuMFA As ToolStripMenuItem
    Friend WithEvents mnuTools As ToolStripMenuItem
    Friend WithEvents mnuTransfers As ToolStripMenuItem
    Friend WithEvents mnuCashSheet As ToolStripMenuItem
    Friend WithEvents mnuLabourAdjustments As ToolStripMenuItem
    Friend WithEvents mnuAdministration As ToolStripMenuItem
    Friend WithEvents cboLanguage As ToolStripComboBox
    Friend WithEvents StatusStrip As StatusStrip
    Friend WithEvents lblStatus As ToolStripStatusLabel
    Friend WithEvents lblClearviewSession As ToolStripStatusLabel
    Friend WithEvents Label_Tolerence As ToolStripStatusLabel
    Friend WithEvents lblTolerence As ToolStripStatusLabel
    Friend WithEvents lblDebugMode As ToolStripStatusLabel
End Class
