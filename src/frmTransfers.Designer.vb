<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmTransfers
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTransfers))
        Me.GroupBoxFile = New System.Windows.Forms.GroupBox()
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.txtTargetAcombaNumber = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbExcelFile = New System.Windows.Forms.RadioButton()
        Me.rbWebFile = New System.Windows.Forms.RadioButton()
        Me.cmdFile = New System.Windows.Forms.Button()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.RawData = New System.Windows.Forms.TabPage()
        Me.dgTransfers = New System.Windows.Forms.DataGridView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.GroupBoxFile.SuspendLayout()
        Me.RawData.SuspendLayout()
        CType(Me.dgTransfers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxFile
        '
        Me.GroupBoxFile.Controls.Add(Me.cmdExport)
        Me.GroupBoxFile.Controls.Add(Me.txtTargetAcombaNumber)
        Me.GroupBoxFile.Controls.Add(Me.Label1)
        Me.GroupBoxFile.Controls.Add(Me.rbExcelFile)
        Me.GroupBoxFile.Controls.Add(Me.rbWebFile)
        Me.GroupBoxFile.Controls.Add(Me.cmdFile)
        Me.GroupBoxFile.Controls.Add(Me.txtFile)
        Me.GroupBoxFile.Controls.Add(Me.Label3)
        Me.GroupBoxFile.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxFile.Name = "GroupBoxFile"
        Me.GroupBoxFile.Size = New System.Drawing.Size(554, 91)
        Me.GroupBoxFile.TabIndex = 5
        Me.GroupBoxFile.TabStop = False
        Me.GroupBoxFile.Text = "Payroll File To Load"
        '
        'cmdExport
        '
        Me.cmdExport.Location = New System.Drawing.Point(459, 62)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(75, 23)
        Me.cmdExport.TabIndex = 23
        Me.cmdExport.Text = "Export"
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'txtTargetAcombaNumber
        '
        Me.txtTargetAcombaNumber.Location = New System.Drawing.Point(105, 55)
        Me.txtTargetAcombaNumber.Name = "txtTargetAcombaNumber"
        Me.txtTargetAcombaNumber.Size = New System.Drawing.Size(94, 20)
        Me.txtTargetAcombaNumber.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Target Account"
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
        'cmdFile
        '
        Me.cmdFile.Location = New System.Drawing.Point(456, 21)
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.Size = New System.Drawing.Size(75, 20)
        Me.cmdFile.TabIndex = 18
        Me.cmdFile.Text = "Browse"
        Me.cmdFile.UseVisualStyleBackColor = True
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(105, 22)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(345, 20)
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
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(602, 12)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(724, 476)
        Me.WebBrowser1.TabIndex = 9
        Me.WebBrowser1.TabStop = False
        Me.WebBrowser1.Url = New System.Uri("about:blank", System.UriKind.Absolute)
        Me.WebBrowser1.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'RawData
        '
        Me.RawData.Controls.Add(Me.dgTransfers)
        Me.RawData.Location = New System.Drawing.Point(4, 22)
        Me.RawData.Name = "RawData"
        Me.RawData.Padding = New System.Windows.Forms.Padding(3)
        Me.RawData.Size = New System.Drawing.Size(546, 357)
        Me.RawData.TabIndex = 0
        Me.RawData.Text = "Raw Data"
        Me.RawData.UseVisualStyleBackColor = True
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
        Me.dgTransfers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgTransfers.Location = New System.Drawing.Point(3, 3)
        Me.dgTransfers.Name = "dgTransfers"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgTransfers.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgTransfers.Size = New System.Drawing.Size(540, 351)
        Me.dgTransfers.TabIndex = 4
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.RawData)
        Me.TabControl1.Location = New System.Drawing.Point(12, 109)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(554, 383)
        Me.TabControl1.TabIndex = 11
        '
        'frmTransfers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(577, 505)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.GroupBoxFile)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTransfers"
        Me.Text = "Transfers"
        Me.GroupBoxFile.ResumeLayout(False)
        Me.GroupBoxFile.PerformLayout()
        Me.RawData.ResumeLayout(False)
        CType(Me.dgTransfers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBoxFile As GroupBox
    Friend WithEvents rbExcelFile As RadioButton
    Friend WithEvents rbWebFile As RadioButton
    Friend WithEvents cmdFile As Button
    Friend WithEvents txtFile As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents txtTargetAcombaNumber As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdExport As Button
    Friend WithEvents RawData As TabPage
    Friend WithEvents dgTransfers As DataGridView
    Friend WithEvents TabControl1 As TabControl
End Class
