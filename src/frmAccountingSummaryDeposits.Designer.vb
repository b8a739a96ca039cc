<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountingSummaryDeposits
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAccountingSummaryDeposits))
        Me.lstDeposits = New System.Windows.Forms.ListView()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Label_ListCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblListCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label_Total = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTotal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblDiffSeparator = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label_Difference = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblDiff = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lstDonations = New System.Windows.Forms.ListView()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.Label_ListCount_Donation = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblListCount_Donation = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label_Total_Donation = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTotal_Donation = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label_Difference_Donation = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblDifference_Donation = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel10 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label_Donations = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStripStatusLabel12 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel13 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstDeposits
        '
        Me.lstDeposits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDeposits.Location = New System.Drawing.Point(3, 3)
        Me.lstDeposits.Name = "lstDeposits"
        Me.lstDeposits.Size = New System.Drawing.Size(481, 166)
        Me.lstDeposits.TabIndex = 0
        Me.lstDeposits.UseCompatibleStateImageBehavior = False
        Me.lstDeposits.View = System.Windows.Forms.View.Details
        '
        'cmdOk
        '
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOk.Location = New System.Drawing.Point(12, 12)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(52, 27)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.TabStop = False
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Label_ListCount, Me.lblListCount, Me.ToolStripStatusLabel3, Me.Label_Total, Me.lblTotal, Me.lblDiffSeparator, Me.Label_Difference, Me.lblDiff, Me.ToolStripStatusLabel12, Me.ToolStripStatusLabel13})
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 169)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(481, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Label_ListCount
        '
        Me.Label_ListCount.Name = "Label_ListCount"
        Me.Label_ListCount.Size = New System.Drawing.Size(64, 17)
        Me.Label_ListCount.Text = "List Count:"
        '
        'lblListCount
        '
        Me.lblListCount.Name = "lblListCount"
        Me.lblListCount.Size = New System.Drawing.Size(13, 17)
        Me.lblListCount.Text = "0"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel3.Text = "|"
        '
        'Label_Total
        '
        Me.Label_Total.Name = "Label_Total"
        Me.Label_Total.Size = New System.Drawing.Size(36, 17)
        Me.Label_Total.Text = "Total:"
        '
        'lblTotal
        '
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(28, 17)
        Me.lblTotal.Text = "0.00"
        '
        'lblDiffSeparator
        '
        Me.lblDiffSeparator.Name = "lblDiffSeparator"
        Me.lblDiffSeparator.Size = New System.Drawing.Size(10, 17)
        Me.lblDiffSeparator.Text = "|"
        '
        'Label_Difference
        '
        Me.Label_Difference.Name = "Label_Difference"
        Me.Label_Difference.Size = New System.Drawing.Size(64, 17)
        Me.Label_Difference.Text = "Difference:"
        '
        'lblDiff
        '
        Me.lblDiff.Name = "lblDiff"
        Me.lblDiff.Size = New System.Drawing.Size(28, 17)
        Me.lblDiff.Text = "0.00"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(495, 220)
        Me.Panel1.TabIndex = 3
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ItemSize = New System.Drawing.Size(53, 18)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(25, 3)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(495, 220)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lstDeposits)
        Me.TabPage1.Controls.Add(Me.StatusStrip1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(487, 194)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Deposits"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Controls.Add(Me.StatusStrip2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(487, 194)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Donations"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lstDonations
        '
        Me.lstDonations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDonations.Location = New System.Drawing.Point(0, 0)
        Me.lstDonations.Name = "lstDonations"
        Me.lstDonations.Size = New System.Drawing.Size(481, 166)
        Me.lstDonations.TabIndex = 1
        Me.lstDonations.UseCompatibleStateImageBehavior = False
        Me.lstDonations.View = System.Windows.Forms.View.Details
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Label_ListCount_Donation, Me.lblListCount_Donation, Me.ToolStripStatusLabel4, Me.Label_Total_Donation, Me.lblTotal_Donation, Me.ToolStripStatusLabel7, Me.Label_Difference_Donation, Me.lblDifference_Donation, Me.ToolStripStatusLabel10, Me.Label_Donations})
        Me.StatusStrip2.Location = New System.Drawing.Point(3, 169)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(481, 22)
        Me.StatusStrip2.TabIndex = 3
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'Label_ListCount_Donation
        '
        Me.Label_ListCount_Donation.Name = "Label_ListCount_Donation"
        Me.Label_ListCount_Donation.Size = New System.Drawing.Size(64, 17)
        Me.Label_ListCount_Donation.Text = "List Count:"
        '
        'lblListCount_Donation
        '
        Me.lblListCount_Donation.Name = "lblListCount_Donation"
        Me.lblListCount_Donation.Size = New System.Drawing.Size(13, 17)
        Me.lblListCount_Donation.Text = "0"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel4.Text = "|"
        '
        'Label_Total_Donation
        '
        Me.Label_Total_Donation.Name = "Label_Total_Donation"
        Me.Label_Total_Donation.Size = New System.Drawing.Size(36, 17)
        Me.Label_Total_Donation.Text = "Total:"
        '
        'lblTotal_Donation
        '
        Me.lblTotal_Donation.Name = "lblTotal_Donation"
        Me.lblTotal_Donation.Size = New System.Drawing.Size(28, 17)
        Me.lblTotal_Donation.Text = "0.00"
        '
        'ToolStripStatusLabel7
        '
        Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
        Me.ToolStripStatusLabel7.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel7.Text = "|"
        '
        'Label_Difference_Donation
        '
        Me.Label_Difference_Donation.Name = "Label_Difference_Donation"
        Me.Label_Difference_Donation.Size = New System.Drawing.Size(64, 17)
        Me.Label_Difference_Donation.Text = "Difference:"
        '
        'lblDifference_Donation
        '
        Me.lblDifference_Donation.Name = "lblDifference_Donation"
        Me.lblDifference_Donation.Size = New System.Drawing.Size(28, 17)
        Me.lblDifference_Donation.Text = "0.00"
        '
        'ToolStripStatusLabel10
        '
        Me.ToolStripStatusLabel10.Name = "ToolStripStatusLabel10"
        Me.ToolStripStatusLabel10.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel10.Text = "|"
        '
        'Label_Donations
        '
        Me.Label_Donations.Name = "Label_Donations"
        Me.Label_Donations.Size = New System.Drawing.Size(61, 17)
        Me.Label_Donations.Text = "Donations"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lstDonations)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(481, 166)
        Me.Panel2.TabIndex = 4
        '
        'ToolStripStatusLabel12
        '
        Me.ToolStripStatusLabel12.Name = "ToolStripStatusLabel12"
        Me.ToolStripStatusLabel12.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel12.Text = "|"
        '
        'ToolStripStatusLabel13
        '
        Me.ToolStripStatusLabel13.Name = "ToolStripStatusLabel13"
        Me.ToolStripStatusLabel13.Size = New System.Drawing.Size(52, 17)
        Me.ToolStripStatusLabel13.Text = "Deposits"
        '
        'frmAccountingSummaryDeposits
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdOk
        Me.ClientSize = New System.Drawing.Size(495, 220)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdOk)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAccountingSummaryDeposits"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Deposits And Donations"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lstDeposits As ListView
    Friend WithEvents cmdOk As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents Label_ListCount As ToolStripStatusLabel
    Friend WithEvents lblListCount As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents Label_Total As ToolStripStatusLabel
    Friend WithEvents lblTotal As ToolStripStatusLabel
    Friend WithEvents lblDiffSeparator As ToolStripStatusLabel
    Friend WithEvents Label_Difference As ToolStripStatusLabel
    Friend WithEvents lblDiff As ToolStripStatusLabel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents lstDonations As ListView
    Friend WithEvents ToolStripStatusLabel12 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel13 As ToolStripStatusLabel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents StatusStrip2 As StatusStrip
    Friend WithEvents Label_ListCount_Donation As ToolStripStatusLabel
    Friend WithEvents lblListCount_Donation As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As ToolStripStatusLabel
    Friend WithEvents Label_Total_Donation As ToolStripStatusLabel
    Friend WithEvents lblTotal_Donation As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel7 As ToolStripStatusLabel
    Friend WithEvents Label_Difference_Donation As ToolStripStatusLabel
    Friend WithEvents lblDifference_Donation As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel10 As ToolStripStatusLabel
    Friend WithEvents Label_Donations As ToolStripStatusLabel
End Class
