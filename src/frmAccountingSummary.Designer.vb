<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountingSummary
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAccountingSummary))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Label_ListCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblListCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label_MultiDeposit = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblMultiDeposit = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Label_Company = New System.Windows.Forms.ToolStripLabel()
        Me.cboCompany = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label_From = New System.Windows.Forms.ToolStripLabel()
        Me.lblFrom = New System.Windows.Forms.ToolStripLabel()
        Me.cmdFrom = New System.Windows.Forms.ToolStripButton()
        Me.Label_To = New System.Windows.Forms.ToolStripLabel()
        Me.txtTo = New System.Windows.Forms.ToolStripLabel()
        Me.cmdTo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdRefresh = New System.Windows.Forms.ToolStripButton()
        Me.cmdInfo = New System.Windows.Forms.ToolStripButton()
        Me.cmdFetchFromClearView = New System.Windows.Forms.ToolStripButton()
        Me.cboOverwrite = New System.Windows.Forms.ToolStripComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.RightClickList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportSelectedWithPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportSelectedAsOneFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MarkAsExportedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkAsNotExportedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.RightClickList.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Label_ListCount, Me.lblListCount, Me.ToolStripStatusLabel1, Me.Label_MultiDeposit, Me.lblMultiDeposit})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 332)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(970, 22)
        Me.StatusStrip1.TabIndex = 0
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
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel1.Text = "|"
        '
        'Label_MultiDeposit
        '
        Me.Label_MultiDeposit.Name = "Label_MultiDeposit"
        Me.Label_MultiDeposit.Size = New System.Drawing.Size(102, 17)
        Me.Label_MultiDeposit.Text = "Multiple Deposits:"
        '
        'lblMultiDeposit
        '
        Me.lblMultiDeposit.Name = "lblMultiDeposit"
        Me.lblMultiDeposit.Size = New System.Drawing.Size(23, 17)
        Me.lblMultiDeposit.Text = "No"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Label_Company, Me.cboCompany, Me.ToolStripSeparator1, Me.Label_From, Me.lblFrom, Me.cmdFrom, Me.Label_To, Me.txtTo, Me.cmdTo, Me.ToolStripSeparator2, Me.cmdRefresh, Me.cmdInfo, Me.cmdFetchFromClearView, Me.cboOverwrite})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(970, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Label_Company
        '
        Me.Label_Company.Name = "Label_Company"
        Me.Label_Company.Size = New System.Drawing.Size(59, 22)
        Me.Label_Company.Text = "Company"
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
        'Label_From
        '
        Me.Label_From.Name = "Label_From"
        Me.Label_From.Size = New System.Drawing.Size(35, 22)
        Me.Label_From.Text = "From"
        '
        'lblFrom
        '
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(65, 22)
        Me.lblFrom.Text = "0000-00-00"
        '
        'cmdFrom
        '
        Me.cmdFrom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdFrom.Image = CType(resources.GetObject("cmdFrom.Image"), System.Drawing.Image)
        Me.cmdFrom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdFrom.Name = "cmdFrom"
        Me.cmdFrom.Size = New System.Drawing.Size(23, 22)
        Me.cmdFrom.Text = "ToolStripButton1"
        '
        'Label_To
        '
        Me.Label_To.Name = "Label_To"
        Me.Label_To.Size = New System.Drawing.Size(28, 22)
        Me.Label_To.Text = "   To"
        '
        'txtTo
        '
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(65, 22)
        Me.txtTo.Text = "0000-00-00"
        '
        'cmdTo
        '
        Me.cmdTo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdTo.Image = CType(resources.GetObject("cmdTo.Image"), System.Drawing.Image)
        Me.cmdTo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdTo.Name = "cmdTo"
        Me.cmdTo.Size = New System.Drawing.Size(23, 22)
        Me.cmdTo.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Image = CType(resources.GetObject("cmdRefresh.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(66, 22)
        Me.cmdRefresh.Text = "Refresh"
        '
        'cmdInfo
        '
        Me.cmdInfo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdInfo.Image = CType(resources.GetObject("cmdInfo.Image"), System.Drawing.Image)
        Me.cmdInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInfo.Name = "cmdInfo"
        Me.cmdInfo.Size = New System.Drawing.Size(48, 22)
        Me.cmdInfo.Text = "&Info"
        '
        'cmdFetchFromClearView
        '
        Me.cmdFetchFromClearView.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdFetchFromClearView.Image = CType(resources.GetObject("cmdFetchFromClearView.Image"), System.Drawing.Image)
        Me.cmdFetchFromClearView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdFetchFromClearView.Name = "cmdFetchFromClearView"
        Me.cmdFetchFromClearView.Size = New System.Drawing.Size(140, 22)
        Me.cmdFetchFromClearView.Text = "Fetch from ClearView"
        '
        'cboOverwrite
        '
        Me.cboOverwrite.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cboOverwrite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOverwrite.Items.AddRange(New Object() {"Overwrite Yes", "Overwrite No"})
        Me.cboOverwrite.Name = "cboOverwrite"
        Me.cboOverwrite.Size = New System.Drawing.Size(75, 25)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ListView1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(970, 307)
        Me.Panel1.TabIndex = 2
        '
        'ListView1
        '
        Me.ListView1.ContextMenuStrip = Me.RightClickList
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(970, 307)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'RightClickList
        '
        Me.RightClickList.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.RightClickList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportSelectedToolStripMenuItem, Me.ExportSelectedWithPreviewToolStripMenuItem, Me.ToolStripMenuItem2, Me.ExportSelectedAsOneFileToolStripMenuItem, Me.ToolStripMenuItem4, Me.MarkAsExportedToolStripMenuItem, Me.MarkAsNotExportedToolStripMenuItem, Me.ToolStripMenuItem1, Me.DeleteSelectedToolStripMenuItem, Me.ToolStripMenuItem3, Me.CancelToolStripMenuItem})
        Me.RightClickList.Name = "ContextMenuStrip1"
        Me.RightClickList.Size = New System.Drawing.Size(226, 182)
        '
        'ExportSelectedToolStripMenuItem
        '
        Me.ExportSelectedToolStripMenuItem.Name = "ExportSelectedToolStripMenuItem"
        Me.ExportSelectedToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ExportSelectedToolStripMenuItem.Text = "Export Selected"
        Me.ExportSelectedToolStripMenuItem.Visible = False
        '
        'ExportSelectedWithPreviewToolStripMenuItem
        '
        Me.ExportSelectedWithPreviewToolStripMenuItem.Name = "ExportSelectedWithPreviewToolStripMenuItem"
        Me.ExportSelectedWithPreviewToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ExportSelectedWithPreviewToolStripMenuItem.Text = "Export Selected with Preview"
        Me.ExportSelectedWithPreviewToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(222, 6)
        Me.ToolStripMenuItem2.Visible = False
        '
        'ExportSelectedAsOneFileToolStripMenuItem
        '
        Me.ExportSelectedAsOneFileToolStripMenuItem.Name = "ExportSelectedAsOneFileToolStripMenuItem"
        Me.ExportSelectedAsOneFileToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ExportSelectedAsOneFileToolStripMenuItem.Text = "Export Selected as One File"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(222, 6)
        '
        'MarkAsExportedToolStripMenuItem
        '
        Me.MarkAsExportedToolStripMenuItem.Name = "MarkAsExportedToolStripMenuItem"
        Me.MarkAsExportedToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.MarkAsExportedToolStripMenuItem.Text = "Mark as Exported"
        '
        'MarkAsNotExportedToolStripMenuItem
        '
        Me.MarkAsNotExportedToolStripMenuItem.Name = "MarkAsNotExportedToolStripMenuItem"
        Me.MarkAsNotExportedToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.MarkAsNotExportedToolStripMenuItem.Text = "Mark as Not Exported"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(222, 6)
        '
        'DeleteSelectedToolStripMenuItem
        '
        Me.DeleteSelectedToolStripMenuItem.Name = "DeleteSelectedToolStripMenuItem"
        Me.DeleteSelectedToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.DeleteSelectedToolStripMenuItem.Text = "Delete Selected"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(222, 6)
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.CancelToolStripMenuItem.Text = "Cancel"
        '
        'frmAccountingSummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(970, 354)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAccountingSummary"
        Me.Text = "Accounting Summary"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.RightClickList.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ListView1 As ListView
    Friend WithEvents Label_Company As ToolStripLabel
    Friend WithEvents cboCompany As ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents cmdFetchFromClearView As ToolStripButton
    Friend WithEvents Label_From As ToolStripLabel
    Friend WithEvents cmdFrom As ToolStripButton
    Friend WithEvents Label_To As ToolStripLabel
    Friend WithEvents cmdTo As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents cmdRefresh As ToolStripButton
    Friend WithEvents Label_ListCount As ToolStripStatusLabel
    Friend WithEvents lblListCount As ToolStripStatusLabel
    Friend WithEvents lblFrom As ToolStripLabel
    Friend WithEvents txtTo As ToolStripLabel
    Friend WithEvents RightClickList As ContextMenuStrip
    Friend WithEvents ExportSelectedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents MarkAsExportedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MarkAsNotExportedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents DeleteSelectedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportSelectedWithPreviewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmdInfo As ToolStripButton
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents Label_MultiDeposit As ToolStripStatusLabel
    Friend WithEvents lblMultiDeposit As ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents cboOverwrite As ToolStripComboBox
    Friend WithEvents ExportSelectedAsOneFileToolStripMenuItem As ToolStripMenuItem
End Class
