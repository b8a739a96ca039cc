<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdministration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdministration))
        Me.Label_UniqueID = New System.Windows.Forms.Label()
        Me.txtUniqueID = New System.Windows.Forms.TextBox()
        Me.cmdGenerate = New System.Windows.Forms.Button()
        Me.txtSiteName = New System.Windows.Forms.TextBox()
        Me.Label_SiteName = New System.Windows.Forms.Label()
        Me.cmdRegister = New System.Windows.Forms.Button()
        Me.cmdGetEntitlement = New System.Windows.Forms.Button()
        Me.Label_Entitlement = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Module_c = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Expire = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Active_c = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblServerID = New System.Windows.Forms.Label()
        Me.cmdVerifyDatabase = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.License_Information = New System.Windows.Forms.TabPage()
        Me.Options_tab = New System.Windows.Forms.TabPage()
        Me.rbDonationsFromAutresRecusChargement = New System.Windows.Forms.RadioButton()
        Me.rbDeductDonationsFromGiftCardOther = New System.Windows.Forms.RadioButton()
        Me.Label_Donations = New System.Windows.Forms.Label()
        Me.cboSecondsToWaitForWebPages = New System.Windows.Forms.ComboBox()
        Me.Label_SecondsToWait = New System.Windows.Forms.Label()
        Me.chkASCII = New System.Windows.Forms.CheckBox()
        Me.Label_ASCII = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cboTolerence = New System.Windows.Forms.ComboBox()
        Me.Label_Tolerence = New System.Windows.Forms.Label()
        Me.Maintenance_Debug = New System.Windows.Forms.TabPage()
        Me.cmdCompactAndRepair = New System.Windows.Forms.Button()
        Me.cmdResetFormPositions = New System.Windows.Forms.Button()
        Me.chkDebugLog = New System.Windows.Forms.CheckBox()
        Me.Label_VerifyDatabase = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.License_Information.SuspendLayout()
        Me.Options_tab.SuspendLayout()
        Me.Maintenance_Debug.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_UniqueID
        '
        Me.Label_UniqueID.AutoSize = True
        Me.Label_UniqueID.Location = New System.Drawing.Point(19, 44)
        Me.Label_UniqueID.Name = "Label_UniqueID"
        Me.Label_UniqueID.Size = New System.Drawing.Size(55, 13)
        Me.Label_UniqueID.TabIndex = 0
        Me.Label_UniqueID.Text = "Unique ID"
        '
        'txtUniqueID
        '
        Me.txtUniqueID.Location = New System.Drawing.Point(93, 41)
        Me.txtUniqueID.Name = "txtUniqueID"
        Me.txtUniqueID.ReadOnly = True
        Me.txtUniqueID.Size = New System.Drawing.Size(260, 20)
        Me.txtUniqueID.TabIndex = 1
        '
        'cmdGenerate
        '
        Me.cmdGenerate.Location = New System.Drawing.Point(359, 39)
        Me.cmdGenerate.Name = "cmdGenerate"
        Me.cmdGenerate.Size = New System.Drawing.Size(75, 23)
        Me.cmdGenerate.TabIndex = 2
        Me.cmdGenerate.Text = "Generate"
        Me.cmdGenerate.UseVisualStyleBackColor = True
        '
        'txtSiteName
        '
        Me.txtSiteName.Location = New System.Drawing.Point(93, 15)
        Me.txtSiteName.Name = "txtSiteName"
        Me.txtSiteName.Size = New System.Drawing.Size(260, 20)
        Me.txtSiteName.TabIndex = 0
        '
        'Label_SiteName
        '
        Me.Label_SiteName.AutoSize = True
        Me.Label_SiteName.Location = New System.Drawing.Point(19, 18)
        Me.Label_SiteName.Name = "Label_SiteName"
        Me.Label_SiteName.Size = New System.Drawing.Size(56, 13)
        Me.Label_SiteName.TabIndex = 3
        Me.Label_SiteName.Text = "Site Name"
        '
        'cmdRegister
        '
        Me.cmdRegister.Location = New System.Drawing.Point(93, 67)
        Me.cmdRegister.Name = "cmdRegister"
        Me.cmdRegister.Size = New System.Drawing.Size(110, 23)
        Me.cmdRegister.TabIndex = 3
        Me.cmdRegister.Text = "Register"
        Me.cmdRegister.UseVisualStyleBackColor = True
        '
        'cmdGetEntitlement
        '
        Me.cmdGetEntitlement.Location = New System.Drawing.Point(93, 114)
        Me.cmdGetEntitlement.Name = "cmdGetEntitlement"
        Me.cmdGetEntitlement.Size = New System.Drawing.Size(110, 23)
        Me.cmdGetEntitlement.TabIndex = 4
        Me.cmdGetEntitlement.Text = "Get Entitlements"
        Me.cmdGetEntitlement.UseVisualStyleBackColor = True
        '
        'Label_Entitlement
        '
        Me.Label_Entitlement.AutoSize = True
        Me.Label_Entitlement.Location = New System.Drawing.Point(20, 143)
        Me.Label_Entitlement.Name = "Label_Entitlement"
        Me.Label_Entitlement.Size = New System.Drawing.Size(64, 13)
        Me.Label_Entitlement.TabIndex = 7
        Me.Label_Entitlement.Text = "Entitlements"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Module_c, Me.Expire, Me.Active_c})
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(93, 143)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(341, 97)
        Me.ListView1.TabIndex = 5
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Module_c
        '
        Me.Module_c.Text = "Module"
        Me.Module_c.Width = 186
        '
        'Expire
        '
        Me.Expire.Text = "Expire"
        Me.Expire.Width = 84
        '
        'Active_c
        '
        Me.Active_c.Text = "Active"
        Me.Active_c.Width = 43
        '
        'lblServerID
        '
        Me.lblServerID.AutoSize = True
        Me.lblServerID.Location = New System.Drawing.Point(238, 72)
        Me.lblServerID.Name = "lblServerID"
        Me.lblServerID.Size = New System.Drawing.Size(13, 13)
        Me.lblServerID.TabIndex = 8
        Me.lblServerID.Text = "0"
        '
        'cmdVerifyDatabase
        '
        Me.cmdVerifyDatabase.Location = New System.Drawing.Point(273, 24)
        Me.cmdVerifyDatabase.Name = "cmdVerifyDatabase"
        Me.cmdVerifyDatabase.Size = New System.Drawing.Size(151, 23)
        Me.cmdVerifyDatabase.TabIndex = 9
        Me.cmdVerifyDatabase.Text = "Verify Database"
        Me.cmdVerifyDatabase.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.License_Information)
        Me.TabControl1.Controls.Add(Me.Options_tab)
        Me.TabControl1.Controls.Add(Me.Maintenance_Debug)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(461, 285)
        Me.TabControl1.TabIndex = 10
        '
        'License_Information
        '
        Me.License_Information.Controls.Add(Me.txtSiteName)
        Me.License_Information.Controls.Add(Me.Label_UniqueID)
        Me.License_Information.Controls.Add(Me.lblServerID)
        Me.License_Information.Controls.Add(Me.txtUniqueID)
        Me.License_Information.Controls.Add(Me.ListView1)
        Me.License_Information.Controls.Add(Me.cmdGenerate)
        Me.License_Information.Controls.Add(Me.Label_Entitlement)
        Me.License_Information.Controls.Add(Me.Label_SiteName)
        Me.License_Information.Controls.Add(Me.cmdGetEntitlement)
        Me.License_Information.Controls.Add(Me.cmdRegister)
        Me.License_Information.Location = New System.Drawing.Point(4, 22)
        Me.License_Information.Name = "License_Information"
        Me.License_Information.Padding = New System.Windows.Forms.Padding(3)
        Me.License_Information.Size = New System.Drawing.Size(453, 259)
        Me.License_Information.TabIndex = 0
        Me.License_Information.Text = "License Information"
        Me.License_Information.UseVisualStyleBackColor = True
        '
        'Options_tab
        '
        Me.Options_tab.Controls.Add(Me.rbDonationsFromAutresRecusChargement)
        Me.Options_tab.Controls.Add(Me.rbDeductDonationsFromGiftCardOther)
        Me.Options_tab.Controls.Add(Me.Label_Donations)
        Me.Options_tab.Controls.Add(Me.cboSecondsToWaitForWebPages)
        Me.Options_tab.Controls.Add(Me.Label_SecondsToWait)
        Me.Options_tab.Controls.Add(Me.chkASCII)
        Me.Options_tab.Controls.Add(Me.Label_ASCII)
        Me.Options_tab.Controls.Add(Me.cmdOk)
        Me.Options_tab.Controls.Add(Me.cboTolerence)
        Me.Options_tab.Controls.Add(Me.Label_Tolerence)
        Me.Options_tab.Location = New System.Drawing.Point(4, 22)
        Me.Options_tab.Name = "Options_tab"
        Me.Options_tab.Size = New System.Drawing.Size(453, 259)
        Me.Options_tab.TabIndex = 2
        Me.Options_tab.Text = "Options"
        Me.Options_tab.UseVisualStyleBackColor = True
        '
        'rbDonationsFromAutresRecusChargement
        '
        Me.rbDonationsFromAutresRecusChargement.Checked = True
        Me.rbDonationsFromAutresRecusChargement.Location = New System.Drawing.Point(246, 146)
        Me.rbDonationsFromAutresRecusChargement.Name = "rbDonationsFromAutresRecusChargement"
        Me.rbDonationsFromAutresRecusChargement.Size = New System.Drawing.Size(183, 39)
        Me.rbDonationsFromAutresRecusChargement.TabIndex = 55
        Me.rbDonationsFromAutresRecusChargement.TabStop = True
        Me.rbDonationsFromAutresRecusChargement.Text = "Get Amount from Autres_Recus_Chargement"
        Me.rbDonationsFromAutresRecusChargement.UseVisualStyleBackColor = True
        '
        'rbDeductDonationsFromGiftCardOther
        '
        Me.rbDeductDonationsFromGiftCardOther.Location = New System.Drawing.Point(246, 110)
        Me.rbDeductDonationsFromGiftCardOther.Name = "rbDeductDonationsFromGiftCardOther"
        Me.rbDeductDonationsFromGiftCardOther.Size = New System.Drawing.Size(183, 39)
        Me.rbDeductDonationsFromGiftCardOther.TabIndex = 54
        Me.rbDeductDonationsFromGiftCardOther.Text = "Deduct the sum of donations from Gift_Card_Other"
        Me.rbDeductDonationsFromGiftCardOther.UseVisualStyleBackColor = True
        '
        'Label_Donations
        '
        Me.Label_Donations.Location = New System.Drawing.Point(52, 110)
        Me.Label_Donations.Name = "Label_Donations"
        Me.Label_Donations.Size = New System.Drawing.Size(188, 75)
        Me.Label_Donations.TabIndex = 52
        Me.Label_Donations.Text = "Calculation of Donation"
        Me.Label_Donations.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboSecondsToWaitForWebPages
        '
        Me.cboSecondsToWaitForWebPages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSecondsToWaitForWebPages.FormattingEnabled = True
        Me.cboSecondsToWaitForWebPages.Items.AddRange(New Object() {"10", "15", "20", "25", "30", "40", "50", "60", "90", "120"})
        Me.cboSecondsToWaitForWebPages.Location = New System.Drawing.Point(246, 72)
        Me.cboSecondsToWaitForWebPages.Name = "cboSecondsToWaitForWebPages"
        Me.cboSecondsToWaitForWebPages.Size = New System.Drawing.Size(121, 21)
        Me.cboSecondsToWaitForWebPages.TabIndex = 51
        '
        'Label_SecondsToWait
        '
        Me.Label_SecondsToWait.Location = New System.Drawing.Point(55, 74)
        Me.Label_SecondsToWait.Name = "Label_SecondsToWait"
        Me.Label_SecondsToWait.Size = New System.Drawing.Size(185, 19)
        Me.Label_SecondsToWait.TabIndex = 50
        Me.Label_SecondsToWait.Text = "Seconds to wait for Web Pages"
        Me.Label_SecondsToWait.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkASCII
        '
        Me.chkASCII.AutoSize = True
        Me.chkASCII.Location = New System.Drawing.Point(246, 49)
        Me.chkASCII.Name = "chkASCII"
        Me.chkASCII.Size = New System.Drawing.Size(131, 17)
        Me.chkASCII.TabIndex = 49
        Me.chkASCII.Text = "Export all files in ASCII"
        Me.chkASCII.UseVisualStyleBackColor = True
        '
        'Label_ASCII
        '
        Me.Label_ASCII.Location = New System.Drawing.Point(52, 50)
        Me.Label_ASCII.Name = "Label_ASCII"
        Me.Label_ASCII.Size = New System.Drawing.Size(188, 14)
        Me.Label_ASCII.TabIndex = 48
        Me.Label_ASCII.Text = "Export file in ASCII"
        Me.Label_ASCII.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(345, 216)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(84, 23)
        Me.cmdOk.TabIndex = 47
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cboTolerence
        '
        Me.cboTolerence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTolerence.FormattingEnabled = True
        Me.cboTolerence.Location = New System.Drawing.Point(246, 22)
        Me.cboTolerence.Name = "cboTolerence"
        Me.cboTolerence.Size = New System.Drawing.Size(121, 21)
        Me.cboTolerence.TabIndex = 46
        '
        'Label_Tolerence
        '
        Me.Label_Tolerence.Location = New System.Drawing.Point(132, 25)
        Me.Label_Tolerence.Name = "Label_Tolerence"
        Me.Label_Tolerence.Size = New System.Drawing.Size(108, 13)
        Me.Label_Tolerence.TabIndex = 45
        Me.Label_Tolerence.Text = "Tolerence"
        Me.Label_Tolerence.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Maintenance_Debug
        '
        Me.Maintenance_Debug.Controls.Add(Me.cmdCompactAndRepair)
        Me.Maintenance_Debug.Controls.Add(Me.cmdResetFormPositions)
        Me.Maintenance_Debug.Controls.Add(Me.chkDebugLog)
        Me.Maintenance_Debug.Controls.Add(Me.Label_VerifyDatabase)
        Me.Maintenance_Debug.Controls.Add(Me.cmdVerifyDatabase)
        Me.Maintenance_Debug.Location = New System.Drawing.Point(4, 22)
        Me.Maintenance_Debug.Name = "Maintenance_Debug"
        Me.Maintenance_Debug.Padding = New System.Windows.Forms.Padding(3)
        Me.Maintenance_Debug.Size = New System.Drawing.Size(453, 259)
        Me.Maintenance_Debug.TabIndex = 1
        Me.Maintenance_Debug.Text = "Maintenance and Debug"
        Me.Maintenance_Debug.UseVisualStyleBackColor = True
        '
        'cmdCompactAndRepair
        '
        Me.cmdCompactAndRepair.Location = New System.Drawing.Point(273, 53)
        Me.cmdCompactAndRepair.Name = "cmdCompactAndRepair"
        Me.cmdCompactAndRepair.Size = New System.Drawing.Size(151, 23)
        Me.cmdCompactAndRepair.TabIndex = 13
        Me.cmdCompactAndRepair.Text = "Compact && Repair"
        Me.cmdCompactAndRepair.UseVisualStyleBackColor = True
        '
        'cmdResetFormPositions
        '
        Me.cmdResetFormPositions.Location = New System.Drawing.Point(29, 174)
        Me.cmdResetFormPositions.Name = "cmdResetFormPositions"
        Me.cmdResetFormPositions.Size = New System.Drawing.Size(151, 23)
        Me.cmdResetFormPositions.TabIndex = 12
        Me.cmdResetFormPositions.Text = "Reset Form Positions"
        Me.cmdResetFormPositions.UseVisualStyleBackColor = True
        '
        'chkDebugLog
        '
        Me.chkDebugLog.AutoSize = True
        Me.chkDebugLog.Location = New System.Drawing.Point(29, 136)
        Me.chkDebugLog.Name = "chkDebugLog"
        Me.chkDebugLog.Size = New System.Drawing.Size(206, 17)
        Me.chkDebugLog.TabIndex = 11
        Me.chkDebugLog.Text = "Enable Debug Log ( this session only )"
        Me.chkDebugLog.UseVisualStyleBackColor = True
        '
        'Label_VerifyDatabase
        '
        Me.Label_VerifyDatabase.Location = New System.Drawing.Point(26, 29)
        Me.Label_VerifyDatabase.Name = "Label_VerifyDatabase"
        Me.Label_VerifyDatabase.Size = New System.Drawing.Size(222, 37)
        Me.Label_VerifyDatabase.TabIndex = 10
        Me.Label_VerifyDatabase.Text = "Click to verify that the Database is up-to-date."
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(557, 119)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmAdministration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(482, 307)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmAdministration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Administration"
        Me.TabControl1.ResumeLayout(False)
        Me.License_Information.ResumeLayout(False)
        Me.License_Information.PerformLayout()
        Me.Options_tab.ResumeLayout(False)
        Me.Options_tab.PerformLayout()
        Me.Maintenance_Debug.ResumeLayout(False)
        Me.Maintenance_Debug.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_UniqueID As System.Windows.Forms.Label
    Friend WithEvents txtUniqueID As System.Windows.Forms.TextBox
    Friend WithEvents cmdGenerate As System.Windows.Forms.Button
    Friend WithEvents txtSiteName As System.Windows.Forms.TextBox
    Friend WithEvents Label_SiteName As System.Windows.Forms.Label
    Friend WithEvents cmdRegister As System.Windows.Forms.Button
    Friend WithEvents cmdGetEntitlement As System.Windows.Forms.Button
    Friend WithEvents Label_Entitlement As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Module_c As System.Windows.Forms.ColumnHeader
    Friend WithEvents Expire As System.Windows.Forms.ColumnHeader
    Friend WithEvents Active_c As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblServerID As System.Windows.Forms.Label
    Friend WithEvents cmdVerifyDatabase As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents License_Information As System.Windows.Forms.TabPage
    Friend WithEvents Maintenance_Debug As System.Windows.Forms.TabPage
    Friend WithEvents chkDebugLog As System.Windows.Forms.CheckBox
    Friend WithEvents Label_VerifyDatabase As System.Windows.Forms.Label
    Friend WithEvents cmdResetFormPositions As System.Windows.Forms.Button
    Friend WithEvents cmdCompactAndRepair As System.Windows.Forms.Button
    Friend WithEvents Options_tab As System.Windows.Forms.TabPage
    Friend WithEvents cboTolerence As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Tolerence As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents chkASCII As System.Windows.Forms.CheckBox
    Friend WithEvents Label_ASCII As System.Windows.Forms.Label
    Friend WithEvents cboSecondsToWaitForWebPages As System.Windows.Forms.ComboBox
    Friend WithEvents Label_SecondsToWait As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label_Donations As System.Windows.Forms.Label
    Friend WithEvents rbDonationsFromAutresRecusChargement As System.Windows.Forms.RadioButton
    Friend WithEvents rbDeductDonationsFromGiftCardOther As System.Windows.Forms.RadioButton
End Class
