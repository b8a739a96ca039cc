<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLabourAdjustments
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLabourAdjustments))
Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
Me.ListView1 = New System.Windows.Forms.ListView()
Me.ChargeTo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
Me.FromCol = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
Me.EmployeeCol = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
Me.HoursCol = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
Me.CostCol = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
Me.TimeFrom = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
Me.TimeTo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
Me.Panel1 = New System.Windows.Forms.Panel()
Me.TabControl1 = New System.Windows.Forms.TabControl()
Me.RawData = New System.Windows.Forms.TabPage()
Me.dgTransfers = New System.Windows.Forms.DataGridView()
Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
Me.cmdNew = New System.Windows.Forms.ToolStripButton()
Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
Me.cmdDate = New System.Windows.Forms.ToolStripButton()
Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
Me.cmdExport = New System.Windows.Forms.ToolStripButton()
Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
Me.cmdGrids = New System.Windows.Forms.ToolStripButton()
Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
Me.cmdSave = New System.Windows.Forms.ToolStripButton()
Me.cmdOpen = New System.Windows.Forms.ToolStripButton()
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
Me.txtAccount = New System.Windows.Forms.ToolStripTextBox()
Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
Me.ContextMenuStrip1.SuspendLayout()
Me.Panel1.SuspendLayout()
Me.TabControl1.SuspendLayout()
Me.RawData.SuspendLayout()
CType(Me.dgTransfers, System.ComponentModel.ISupportInitialize).BeginInit()
Me.StatusStrip1.SuspendLayout()
Me.ToolStrip1.SuspendLayout()
Me.SuspendLayout()
'
'CancelToolStripMenuItem
'
Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
Me.CancelToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
Me.CancelToolStripMenuItem.Text = "Cancel"
'
'DeleteToolStripMenuItem
'
Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
Me.DeleteToolStripMenuItem.Text = "Delete"
'
'ToolStripMenuItem1
'
Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
Me.ToolStripMenuItem1.Size = New System.Drawing.Size(107, 6)
'
'EditToolStripMenuItem
'
Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
Me.EditToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
Me.EditToolStripMenuItem.Text = "Edit"
'
'NewToolStripMenuItem
'
Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
Me.NewToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
Me.NewToolStripMenuItem.Text = "New"
'
'ContextMenuStrip1
'
Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.EditToolStripMenuItem, Me.ToolStripMenuItem1, Me.DeleteToolStripMenuItem, Me.ToolStripMenuItem2, Me.CancelToolStripMenuItem})
Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
Me.ContextMenuStrip1.Size = New System.Drawing.Size(111, 104)
'
'ToolStripMenuItem2
'
Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
Me.ToolStripMenuItem2.Size = New System.Drawing.Size(107, 6)
'
'ListView1
'
Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ChargeTo, Me.FromCol, Me.EmployeeCol, Me.HoursCol, Me.CostCol, Me.TimeFrom, Me.TimeTo})
Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
Me.ListView1.FullRowSelect = True
Me.ListView1.Location = New System.Drawing.Point(0, 0)
Me.ListView1.Name = "ListView1"
Me.ListView1.Size = New System.Drawing.Size(760, 369)
Me.ListView1.TabIndex = 0
Me.ListView1.UseCompatibleStateImageBehavior = False
Me.ListView1.View = System.Windows.Forms.View.Details
'
'ChargeTo
'
Me.ChargeTo.Text = "Charge To"
Me.ChargeTo.Width = 190
'
'FromCol
'
Me.FromCol.Text = "From"
Me.FromCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
Me.FromCol.Width = 190
'
'EmployeeCol
'
Me.EmployeeCol.Text = "Employee"
Me.EmployeeCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
Me.EmployeeCol.Width = 190
'
'HoursCol
'
Me.HoursCol.Text = "Hours"
Me.HoursCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
Me.HoursCol.Width = 70
'
'CostCol
'
Me.CostCol.Text = "Cost"
Me.CostCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.CostCol.Width = 75
'
'TimeFrom
'
Me.TimeFrom.Text = "TimeFrom"
Me.TimeFrom.Width = 0
'
'TimeTo
'
Me.TimeTo.Text = "TimeTo"
Me.TimeTo.Width = 0
'
'Panel1
'
Me.Panel1.Controls.Add(Me.TabControl1)
Me.Panel1.Controls.Add(Me.ListView1)
Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
Me.Panel1.Location = New System.Drawing.Point(0, 25)
Me.Panel1.Name = "Panel1"
Me.Panel1.Size = New System.Drawing.Size(760, 369)
Me.Panel1.TabIndex = 5
'
'TabControl1
'
Me.TabControl1.Controls.Add(Me.RawData)
Me.TabControl1.Location = New System.Drawing.Point(39, 51)
Me.TabControl1.Name = "TabControl1"
Me.TabControl1.SelectedIndex = 0
Me.TabControl1.Size = New System.Drawing.Size(480, 286)
Me.TabControl1.TabIndex = 12
Me.TabControl1.Visible = False
'
'RawData
'
Me.RawData.Controls.Add(Me.dgTransfers)
Me.RawData.Location = New System.Drawing.Point(4, 22)
Me.RawData.Name = "RawData"
Me.RawData.Padding = New System.Windows.Forms.Padding(3)
Me.RawData.Size = New System.Drawing.Size(472, 260)
Me.RawData.TabIndex = 0
Me.RawData.Text = "Raw Data"
Me.RawData.UseVisualStyleBackColor = True
'
'dgTransfers
'
DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
Me.dgTransfers.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
Me.dgTransfers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
Me.dgTransfers.DefaultCellStyle = DataGridViewCellStyle5
Me.dgTransfers.Dock = System.Windows.Forms.DockStyle.Fill
Me.dgTransfers.Location = New System.Drawing.Point(3, 3)
Me.dgTransfers.Name = "dgTransfers"
DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
Me.dgTransfers.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
Me.dgTransfers.Size = New System.Drawing.Size(466, 254)
Me.dgTransfers.TabIndex = 4
'
'StatusStrip1
'
Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
Me.StatusStrip1.Location = New System.Drawing.Point(0, 394)
Me.StatusStrip1.Name = "StatusStrip1"
Me.StatusStrip1.Size = New System.Drawing.Size(760, 22)
Me.StatusStrip1.TabIndex = 4
Me.StatusStrip1.Text = "StatusStrip1"
'
'lblStatus
'
Me.lblStatus.Name = "lblStatus"
Me.lblStatus.Size = New System.Drawing.Size(39, 17)
Me.lblStatus.Text = "Status"
'
'cmdDelete
'
Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
Me.cmdDelete.Name = "cmdDelete"
Me.cmdDelete.Size = New System.Drawing.Size(60, 22)
Me.cmdDelete.Text = "Delete"
'
'cmdEdit
'
Me.cmdEdit.Image = CType(resources.GetObject("cmdEdit.Image"), System.Drawing.Image)
Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
Me.cmdEdit.Name = "cmdEdit"
Me.cmdEdit.Size = New System.Drawing.Size(47, 22)
Me.cmdEdit.Text = "Edit"
'
'cmdNew
'
Me.cmdNew.Image = CType(resources.GetObject("cmdNew.Image"), System.Drawing.Image)
Me.cmdNew.ImageTransparentColor = System.Drawing.Color.Magenta
Me.cmdNew.Name = "cmdNew"
Me.cmdNew.Size = New System.Drawing.Size(51, 22)
Me.cmdNew.Text = "New"
'
'ToolStrip1
'
Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdNew, Me.cmdEdit, Me.cmdDelete, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.txtAccount, Me.ToolStripSeparator5, Me.cmdDate, Me.ToolStripSeparator2, Me.cmdExport, Me.ToolStripSeparator3, Me.cmdGrids, Me.ToolStripSeparator4, Me.cmdSave, Me.cmdOpen})
Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
Me.ToolStrip1.Name = "ToolStrip1"
Me.ToolStrip1.Size = New System.Drawing.Size(760, 25)
Me.ToolStrip1.TabIndex = 3
Me.ToolStrip1.Text = "ToolStrip1"
'
'ToolStripSeparator1
'
Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
'
'cmdDate
'
Me.cmdDate.Image = CType(resources.GetObject("cmdDate.Image"), System.Drawing.Image)
Me.cmdDate.ImageTransparentColor = System.Drawing.Color.Magenta
Me.cmdDate.Name = "cmdDate"
Me.cmdDate.Size = New System.Drawing.Size(85, 22)
Me.cmdDate.Text = "2017-09-19"
'
'ToolStripSeparator2
'
Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
'
'cmdExport
'
Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
Me.cmdExport.ImageTransparentColor = System.Drawing.Color.Magenta
Me.cmdExport.Name = "cmdExport"
Me.cmdExport.Size = New System.Drawing.Size(60, 22)
Me.cmdExport.Text = "Export"
'
'ToolStripSeparator3
'
Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
'
'cmdGrids
'
Me.cmdGrids.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
Me.cmdGrids.Image = CType(resources.GetObject("cmdGrids.Image"), System.Drawing.Image)
Me.cmdGrids.ImageTransparentColor = System.Drawing.Color.Magenta
Me.cmdGrids.Name = "cmdGrids"
Me.cmdGrids.Size = New System.Drawing.Size(54, 22)
Me.cmdGrids.Text = "Grids"
'
'ToolStripSeparator4
'
Me.ToolStripSeparator4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
'
'cmdSave
'
Me.cmdSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
Me.cmdSave.Name = "cmdSave"
Me.cmdSave.Size = New System.Drawing.Size(51, 22)
Me.cmdSave.Text = "Save"
'
'cmdOpen
'
Me.cmdOpen.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
Me.cmdOpen.Image = CType(resources.GetObject("cmdOpen.Image"), System.Drawing.Image)
Me.cmdOpen.ImageTransparentColor = System.Drawing.Color.Magenta
Me.cmdOpen.Name = "cmdOpen"
Me.cmdOpen.Size = New System.Drawing.Size(56, 22)
Me.cmdOpen.Text = "Open"
'
'OpenFileDialog1
'
Me.OpenFileDialog1.FileName = "OpenFileDialog1"
'
'ToolStripLabel1
'
Me.ToolStripLabel1.Name = "ToolStripLabel1"
Me.ToolStripLabel1.Size = New System.Drawing.Size(52, 22)
Me.ToolStripLabel1.Text = "Account"
'
'txtAccount
'
Me.txtAccount.Name = "txtAccount"
Me.txtAccount.Size = New System.Drawing.Size(70, 25)
'
'ToolStripSeparator5
'
Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
'
'frmLabourAdjustments
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.ClientSize = New System.Drawing.Size(760, 416)
Me.Controls.Add(Me.Panel1)
Me.Controls.Add(Me.StatusStrip1)
Me.Controls.Add(Me.ToolStrip1)
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Name = "frmLabourAdjustments"
Me.Text = "Labour Adjustments"
Me.ContextMenuStrip1.ResumeLayout(False)
Me.Panel1.ResumeLayout(False)
Me.TabControl1.ResumeLayout(False)
Me.RawData.ResumeLayout(False)
CType(Me.dgTransfers, System.ComponentModel.ISupportInitialize).EndInit()
Me.StatusStrip1.ResumeLayout(False)
Me.StatusStrip1.PerformLayout()
Me.ToolStrip1.ResumeLayout(False)
Me.ToolStrip1.PerformLayout()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub

    Friend WithEvents CancelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents EditToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents ListView1 As ListView
    Friend WithEvents ChargeTo As ColumnHeader
    Friend WithEvents FromCol As ColumnHeader
    Friend WithEvents EmployeeCol As ColumnHeader
    Friend WithEvents HoursCol As ColumnHeader
    Friend WithEvents CostCol As ColumnHeader
    Friend WithEvents Panel1 As Panel
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents cmdDelete As ToolStripButton
    Friend WithEvents cmdEdit As ToolStripButton
    Friend WithEvents cmdNew As ToolStripButton
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents cmdDate As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents cmdExport As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents cmdSave As ToolStripButton
    Friend WithEvents cmdOpen As ToolStripButton
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TimeFrom As ColumnHeader
    Friend WithEvents TimeTo As ColumnHeader
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents lblStatus As ToolStripStatusLabel
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents RawData As TabPage
    Friend WithEvents dgTransfers As DataGridView
    Friend WithEvents cmdGrids As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents txtAccount As ToolStripTextBox
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
End Class
