<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClearviewTransfers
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
        Dim TabControl1 As System.Windows.Forms.TabControl
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.AccountNumbers = New System.Windows.Forms.TabPage()
        Me.cmdTransfersLoad = New System.Windows.Forms.Button()
        Me.cmdTransfersSave = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTargetAcombaNumber = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtHwy13ID = New System.Windows.Forms.TextBox()
        Me.txtPlazaAcombaNumber = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPlazaID = New System.Windows.Forms.TextBox()
        Me.txtHwy13AcombaNumber = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNormandieAcombaNumber = New System.Windows.Forms.TextBox()
        Me.txtWalmartID = New System.Windows.Forms.TextBox()
        Me.txtWalmartAcombaNumber = New System.Windows.Forms.TextBox()
        Me.txtNormandieID = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSteDorotheeAcombaNumber = New System.Windows.Forms.TextBox()
        Me.txtSteDorotheeID = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLabelleAcombaNumber = New System.Windows.Forms.TextBox()
        Me.txtLabelleID = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DataFromExcel = New System.Windows.Forms.TabPage()
        Me.dgTransfers = New System.Windows.Forms.DataGridView()
        Me.GroupBoxFileSelection = New System.Windows.Forms.GroupBox()
        Me.rbExcelFile = New System.Windows.Forms.RadioButton()
        Me.rbWebFile = New System.Windows.Forms.RadioButton()
        Me.cmdPayrollFile = New System.Windows.Forms.Button()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        TabControl1 = New System.Windows.Forms.TabControl()
        TabControl1.SuspendLayout()
        Me.AccountNumbers.SuspendLayout()
        Me.DataFromExcel.SuspendLayout()
        CType(Me.dgTransfers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxFileSelection.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        TabControl1.Appearance = System.Windows.Forms.TabAppearance.Buttons
        TabControl1.Controls.Add(Me.AccountNumbers)
        TabControl1.Controls.Add(Me.DataFromExcel)
        TabControl1.Location = New System.Drawing.Point(12, 87)
        TabControl1.Multiline = True
        TabControl1.Name = "TabControl1"
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New System.Drawing.Size(554, 418)
        TabControl1.TabIndex = 5
        '
        'AccountNumbers
        '
        Me.AccountNumbers.Controls.Add(Me.cmdTransfersLoad)
        Me.AccountNumbers.Controls.Add(Me.cmdTransfersSave)
        Me.AccountNumbers.Controls.Add(Me.Label13)
        Me.AccountNumbers.Controls.Add(Me.Label12)
        Me.AccountNumbers.Controls.Add(Me.Label11)
        Me.AccountNumbers.Controls.Add(Me.txtTargetAcombaNumber)
        Me.AccountNumbers.Controls.Add(Me.Label10)
        Me.AccountNumbers.Controls.Add(Me.txtHwy13ID)
        Me.AccountNumbers.Controls.Add(Me.txtPlazaAcombaNumber)
        Me.AccountNumbers.Controls.Add(Me.Label6)
        Me.AccountNumbers.Controls.Add(Me.txtPlazaID)
        Me.AccountNumbers.Controls.Add(Me.txtHwy13AcombaNumber)
        Me.AccountNumbers.Controls.Add(Me.Label9)
        Me.AccountNumbers.Controls.Add(Me.Label7)
        Me.AccountNumbers.Controls.Add(Me.txtNormandieAcombaNumber)
        Me.AccountNumbers.Controls.Add(Me.txtWalmartID)
        Me.AccountNumbers.Controls.Add(Me.txtWalmartAcombaNumber)
        Me.AccountNumbers.Controls.Add(Me.txtNormandieID)
        Me.AccountNumbers.Controls.Add(Me.Label8)
        Me.AccountNumbers.Controls.Add(Me.txtSteDorotheeAcombaNumber)
        Me.AccountNumbers.Controls.Add(Me.txtSteDorotheeID)
        Me.AccountNumbers.Controls.Add(Me.Label5)
        Me.AccountNumbers.Controls.Add(Me.txtLabelleAcombaNumber)
        Me.AccountNumbers.Controls.Add(Me.txtLabelleID)
        Me.AccountNumbers.Controls.Add(Me.Label4)
        Me.AccountNumbers.Location = New System.Drawing.Point(4, 25)
        Me.AccountNumbers.Name = "AccountNumbers"
        Me.AccountNumbers.Padding = New System.Windows.Forms.Padding(3)
        Me.AccountNumbers.Size = New System.Drawing.Size(546, 389)
        Me.AccountNumbers.TabIndex = 1
        Me.AccountNumbers.Text = "Account Numbers"
        Me.AccountNumbers.UseVisualStyleBackColor = True
        '
        'cmdTransfersLoad
        '
        Me.cmdTransfersLoad.Location = New System.Drawing.Point(142, 307)
        Me.cmdTransfersLoad.Name = "cmdTransfersLoad"
        Me.cmdTransfersLoad.Size = New System.Drawing.Size(75, 23)
        Me.cmdTransfersLoad.TabIndex = 24
        Me.cmdTransfersLoad.Text = "Load"
        Me.cmdTransfersLoad.UseVisualStyleBackColor = True
        '
        'cmdTransfersSave
        '
        Me.cmdTransfersSave.Location = New System.Drawing.Point(248, 307)
        Me.cmdTransfersSave.Name = "cmdTransfersSave"
        Me.cmdTransfersSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdTransfersSave.TabIndex = 8
        Me.cmdTransfersSave.Text = "Save"
        Me.cmdTransfersSave.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(367, 33)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 13)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Account Num."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(167, 33)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(108, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Identifier in Sheet"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(54, 33)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Restaurant"
        '
        'txtTargetAcombaNumber
        '
        Me.txtTargetAcombaNumber.Location = New System.Drawing.Point(368, 241)
        Me.txtTargetAcombaNumber.Name = "txtTargetAcombaNumber"
        Me.txtTargetAcombaNumber.Size = New System.Drawing.Size(86, 20)
        Me.txtTargetAcombaNumber.TabIndex = 20
        Me.txtTargetAcombaNumber.Text = "5201"
        Me.txtTargetAcombaNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(159, 244)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(183, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Target Account Number for Transfers"
        '
        'txtHwy13ID
        '
        Me.txtHwy13ID.Location = New System.Drawing.Point(142, 135)
        Me.txtHwy13ID.Name = "txtHwy13ID"
        Me.txtHwy13ID.Size = New System.Drawing.Size(200, 20)
        Me.txtHwy13ID.TabIndex = 7
        Me.txtHwy13ID.Text = "40329 - AUTOROUTE 13"
        '
        'txtPlazaAcombaNumber
        '
        Me.txtPlazaAcombaNumber.Location = New System.Drawing.Point(368, 187)
        Me.txtPlazaAcombaNumber.Name = "txtPlazaAcombaNumber"
        Me.txtPlazaAcombaNumber.Size = New System.Drawing.Size(86, 20)
        Me.txtPlazaAcombaNumber.TabIndex = 17
        Me.txtPlazaAcombaNumber.Text = "2646"
        Me.txtPlazaAcombaNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(53, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "HWY 13"
        '
        'txtPlazaID
        '
        Me.txtPlazaID.Location = New System.Drawing.Point(142, 187)
        Me.txtPlazaID.Name = "txtPlazaID"
        Me.txtPlazaID.Size = New System.Drawing.Size(200, 20)
        Me.txtPlazaID.TabIndex = 16
        Me.txtPlazaID.Text = "40380 - WM Plaza Laval (Relo)"
        '
        'txtHwy13AcombaNumber
        '
        Me.txtHwy13AcombaNumber.Location = New System.Drawing.Point(368, 135)
        Me.txtHwy13AcombaNumber.Name = "txtHwy13AcombaNumber"
        Me.txtHwy13AcombaNumber.Size = New System.Drawing.Size(86, 20)
        Me.txtHwy13AcombaNumber.TabIndex = 8
        Me.txtHwy13AcombaNumber.Text = "2644"
        Me.txtHwy13AcombaNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(53, 190)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Plaza"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(53, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Walmart"
        '
        'txtNormandieAcombaNumber
        '
        Me.txtNormandieAcombaNumber.Location = New System.Drawing.Point(368, 161)
        Me.txtNormandieAcombaNumber.Name = "txtNormandieAcombaNumber"
        Me.txtNormandieAcombaNumber.Size = New System.Drawing.Size(86, 20)
        Me.txtNormandieAcombaNumber.TabIndex = 14
        Me.txtNormandieAcombaNumber.Text = "2645"
        Me.txtNormandieAcombaNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtWalmartID
        '
        Me.txtWalmartID.Location = New System.Drawing.Point(142, 109)
        Me.txtWalmartID.Name = "txtWalmartID"
        Me.txtWalmartID.Size = New System.Drawing.Size(200, 20)
        Me.txtWalmartID.TabIndex = 10
        Me.txtWalmartID.Text = "29018 - STE DOROTHEE (WM)"
        '
        'txtWalmartAcombaNumber
        '
        Me.txtWalmartAcombaNumber.Location = New System.Drawing.Point(368, 109)
        Me.txtWalmartAcombaNumber.Name = "txtWalmartAcombaNumber"
        Me.txtWalmartAcombaNumber.Size = New System.Drawing.Size(86, 20)
        Me.txtWalmartAcombaNumber.TabIndex = 11
        Me.txtWalmartAcombaNumber.Text = "2643"
        Me.txtWalmartAcombaNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNormandieID
        '
        Me.txtNormandieID.Location = New System.Drawing.Point(142, 161)
        Me.txtNormandieID.Name = "txtNormandieID"
        Me.txtNormandieID.Size = New System.Drawing.Size(200, 20)
        Me.txtNormandieID.TabIndex = 13
        Me.txtNormandieID.Text = "29151 - GALERIES NORMANDIE"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(53, 164)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Normandie"
        '
        'txtSteDorotheeAcombaNumber
        '
        Me.txtSteDorotheeAcombaNumber.Location = New System.Drawing.Point(368, 83)
        Me.txtSteDorotheeAcombaNumber.Name = "txtSteDorotheeAcombaNumber"
        Me.txtSteDorotheeAcombaNumber.Size = New System.Drawing.Size(86, 20)
        Me.txtSteDorotheeAcombaNumber.TabIndex = 5
        Me.txtSteDorotheeAcombaNumber.Text = "2642"
        Me.txtSteDorotheeAcombaNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSteDorotheeID
        '
        Me.txtSteDorotheeID.Location = New System.Drawing.Point(142, 83)
        Me.txtSteDorotheeID.Name = "txtSteDorotheeID"
        Me.txtSteDorotheeID.Size = New System.Drawing.Size(200, 20)
        Me.txtSteDorotheeID.TabIndex = 4
        Me.txtSteDorotheeID.Text = "18646 - STE DOROTHEE"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(53, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Ste-Dorothee"
        '
        'txtLabelleAcombaNumber
        '
        Me.txtLabelleAcombaNumber.Location = New System.Drawing.Point(368, 57)
        Me.txtLabelleAcombaNumber.Name = "txtLabelleAcombaNumber"
        Me.txtLabelleAcombaNumber.Size = New System.Drawing.Size(86, 20)
        Me.txtLabelleAcombaNumber.TabIndex = 2
        Me.txtLabelleAcombaNumber.Text = "2641"
        Me.txtLabelleAcombaNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLabelleID
        '
        Me.txtLabelleID.Location = New System.Drawing.Point(142, 57)
        Me.txtLabelleID.Name = "txtLabelleID"
        Me.txtLabelleID.Size = New System.Drawing.Size(200, 20)
        Me.txtLabelleID.TabIndex = 1
        Me.txtLabelleID.Text = "2685 - LABELLE"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(53, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Labelle"
        '
        'DataFromExcel
        '
        Me.DataFromExcel.Controls.Add(Me.dgTransfers)
        Me.DataFromExcel.Location = New System.Drawing.Point(4, 25)
        Me.DataFromExcel.Name = "DataFromExcel"
        Me.DataFromExcel.Padding = New System.Windows.Forms.Padding(3)
        Me.DataFromExcel.Size = New System.Drawing.Size(546, 389)
        Me.DataFromExcel.TabIndex = 0
        Me.DataFromExcel.Text = "Raw Data from Source"
        Me.DataFromExcel.UseVisualStyleBackColor = True
        '
        'dgTransfers
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgTransfers.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgTransfers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgTransfers.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgTransfers.Location = New System.Drawing.Point(0, 3)
        Me.dgTransfers.Name = "dgTransfers"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgTransfers.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgTransfers.Size = New System.Drawing.Size(532, 383)
        Me.dgTransfers.TabIndex = 4
        '
        'GroupBoxFileSelection
        '
        Me.GroupBoxFileSelection.Controls.Add(Me.rbExcelFile)
        Me.GroupBoxFileSelection.Controls.Add(Me.rbWebFile)
        Me.GroupBoxFileSelection.Controls.Add(Me.cmdPayrollFile)
        Me.GroupBoxFileSelection.Controls.Add(Me.txtFile)
        Me.GroupBoxFileSelection.Controls.Add(Me.Label3)
        Me.GroupBoxFileSelection.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxFileSelection.Name = "GroupBoxFileSelection"
        Me.GroupBoxFileSelection.Size = New System.Drawing.Size(554, 69)
        Me.GroupBoxFileSelection.TabIndex = 4
        Me.GroupBoxFileSelection.TabStop = False
        Me.GroupBoxFileSelection.Text = "Payroll File To Load"
        '
        'rbExcelFile
        '
        Me.rbExcelFile.AutoSize = True
        Me.rbExcelFile.Checked = True
        Me.rbExcelFile.Location = New System.Drawing.Point(383, 46)
        Me.rbExcelFile.Name = "rbExcelFile"
        Me.rbExcelFile.Size = New System.Drawing.Size(70, 17)
        Me.rbExcelFile.TabIndex = 20
        Me.rbExcelFile.TabStop = True
        Me.rbExcelFile.Text = "Excel File"
        Me.rbExcelFile.UseVisualStyleBackColor = True
        '
        'rbWebFile
        '
        Me.rbWebFile.AutoSize = True
        Me.rbWebFile.Location = New System.Drawing.Point(310, 46)
        Me.rbWebFile.Name = "rbWebFile"
        Me.rbWebFile.Size = New System.Drawing.Size(67, 17)
        Me.rbWebFile.TabIndex = 19
        Me.rbWebFile.Text = "Web File"
        Me.rbWebFile.UseVisualStyleBackColor = True
        '
        'cmdPayrollFile
        '
        Me.cmdPayrollFile.Location = New System.Drawing.Point(456, 21)
        Me.cmdPayrollFile.Name = "cmdPayrollFile"
        Me.cmdPayrollFile.Size = New System.Drawing.Size(75, 20)
        Me.cmdPayrollFile.TabIndex = 18
        Me.cmdPayrollFile.Text = "Browse"
        Me.cmdPayrollFile.UseVisualStyleBackColor = True
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(84, 22)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(366, 20)
        Me.txtFile.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Source File"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmClearviewTransfers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(578, 515)
        Me.Controls.Add(TabControl1)
        Me.Controls.Add(Me.GroupBoxFileSelection)
        Me.Name = "frmClearviewTransfers"
        Me.Text = "Clearview Transfers"
        TabControl1.ResumeLayout(False)
        Me.AccountNumbers.ResumeLayout(False)
        Me.AccountNumbers.PerformLayout()
        Me.DataFromExcel.ResumeLayout(False)
        CType(Me.dgTransfers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxFileSelection.ResumeLayout(False)
        Me.GroupBoxFileSelection.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBoxFileSelection As GroupBox
    Friend WithEvents rbExcelFile As RadioButton
    Friend WithEvents rbWebFile As RadioButton
    Friend WithEvents cmdPayrollFile As Button
    Friend WithEvents txtFile As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents AccountNumbers As TabPage
    Friend WithEvents cmdTransfersLoad As Button
    Friend WithEvents cmdTransfersSave As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents txtTargetAcombaNumber As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtHwy13ID As TextBox
    Friend WithEvents txtPlazaAcombaNumber As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtPlazaID As TextBox
    Friend WithEvents txtHwy13AcombaNumber As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtNormandieAcombaNumber As TextBox
    Friend WithEvents txtWalmartID As TextBox
    Friend WithEvents txtWalmartAcombaNumber As TextBox
    Friend WithEvents txtNormandieID As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtSteDorotheeAcombaNumber As TextBox
    Friend WithEvents txtSteDorotheeID As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtLabelleAcombaNumber As TextBox
    Friend WithEvents txtLabelleID As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents DataFromExcel As TabPage
    Friend WithEvents dgTransfers As DataGridView
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
End Class
