<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAcombaCompanyEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAcombaCompanyEditor))
        Me.Label_CompanyName = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.txtIdentifier = New System.Windows.Forms.TextBox()
        Me.Label_Identifier = New System.Windows.Forms.Label()
        Me.txtImportPath = New System.Windows.Forms.TextBox()
        Me.Label_ImportPath = New System.Windows.Forms.Label()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtExportPath = New System.Windows.Forms.TextBox()
        Me.Label_ExportPath = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.lblID = New System.Windows.Forms.Label()
        Me.cmdExportPath = New System.Windows.Forms.Button()
        Me.cmdImportPath = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtUnique_Number = New System.Windows.Forms.TextBox()
        Me.Label_UniqueNumber = New System.Windows.Forms.Label()
        Me.lblUniqueIdentifierExample = New System.Windows.Forms.Label()
        Me.txtReferenceNumber = New System.Windows.Forms.TextBox()
        Me.Label_Reference = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_CompanyName
        '
        Me.Label_CompanyName.AutoSize = True
        Me.Label_CompanyName.Location = New System.Drawing.Point(16, 69)
        Me.Label_CompanyName.Name = "Label_CompanyName"
        Me.Label_CompanyName.Size = New System.Drawing.Size(82, 13)
        Me.Label_CompanyName.TabIndex = 0
        Me.Label_CompanyName.Text = "Company Name"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Location = New System.Drawing.Point(117, 66)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(203, 20)
        Me.txtCompanyName.TabIndex = 2
        '
        'txtIdentifier
        '
        Me.txtIdentifier.Location = New System.Drawing.Point(117, 92)
        Me.txtIdentifier.Name = "txtIdentifier"
        Me.txtIdentifier.Size = New System.Drawing.Size(203, 20)
        Me.txtIdentifier.TabIndex = 3
        '
        'Label_Identifier
        '
        Me.Label_Identifier.AutoSize = True
        Me.Label_Identifier.Location = New System.Drawing.Point(16, 95)
        Me.Label_Identifier.Name = "Label_Identifier"
        Me.Label_Identifier.Size = New System.Drawing.Size(47, 13)
        Me.Label_Identifier.TabIndex = 2
        Me.Label_Identifier.Text = "Identifier"
        '
        'txtImportPath
        '
        Me.txtImportPath.Enabled = False
        Me.txtImportPath.Location = New System.Drawing.Point(117, 118)
        Me.txtImportPath.Name = "txtImportPath"
        Me.txtImportPath.ReadOnly = True
        Me.txtImportPath.Size = New System.Drawing.Size(245, 20)
        Me.txtImportPath.TabIndex = 4
        '
        'Label_ImportPath
        '
        Me.Label_ImportPath.AutoSize = True
        Me.Label_ImportPath.Location = New System.Drawing.Point(16, 121)
        Me.Label_ImportPath.Name = "Label_ImportPath"
        Me.Label_ImportPath.Size = New System.Drawing.Size(61, 13)
        Me.Label_ImportPath.TabIndex = 6
        Me.Label_ImportPath.Text = "Import Path"
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.Location = New System.Drawing.Point(153, 37)
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.Size = New System.Drawing.Size(203, 20)
        Me.txtAccountNumber.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(51, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Account Number"
        '
        'txtExportPath
        '
        Me.txtExportPath.Location = New System.Drawing.Point(117, 144)
        Me.txtExportPath.Name = "txtExportPath"
        Me.txtExportPath.Size = New System.Drawing.Size(245, 20)
        Me.txtExportPath.TabIndex = 6
        '
        'Label_ExportPath
        '
        Me.Label_ExportPath.AutoSize = True
        Me.Label_ExportPath.Location = New System.Drawing.Point(15, 147)
        Me.Label_ExportPath.Name = "Label_ExportPath"
        Me.Label_ExportPath.Size = New System.Drawing.Size(62, 13)
        Me.Label_ExportPath.TabIndex = 8
        Me.Label_ExportPath.Text = "Export Path"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(117, 179)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(121, 23)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(244, 179)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(154, 23)
        Me.cmdSave.TabIndex = 8
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.ForeColor = System.Drawing.Color.Silver
        Me.lblID.Location = New System.Drawing.Point(16, 184)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(13, 13)
        Me.lblID.TabIndex = 12
        Me.lblID.Text = "0"
        '
        'cmdExportPath
        '
        Me.cmdExportPath.Location = New System.Drawing.Point(368, 142)
        Me.cmdExportPath.Name = "cmdExportPath"
        Me.cmdExportPath.Size = New System.Drawing.Size(30, 23)
        Me.cmdExportPath.TabIndex = 7
        Me.cmdExportPath.Text = "..."
        Me.cmdExportPath.UseVisualStyleBackColor = True
        '
        'cmdImportPath
        '
        Me.cmdImportPath.Enabled = False
        Me.cmdImportPath.Location = New System.Drawing.Point(368, 116)
        Me.cmdImportPath.Name = "cmdImportPath"
        Me.cmdImportPath.Size = New System.Drawing.Size(30, 23)
        Me.cmdImportPath.TabIndex = 5
        Me.cmdImportPath.Text = "..."
        Me.cmdImportPath.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtAccountNumber)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(496, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(478, 154)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'txtUnique_Number
        '
        Me.txtUnique_Number.Location = New System.Drawing.Point(117, 14)
        Me.txtUnique_Number.MaxLength = 2
        Me.txtUnique_Number.Name = "txtUnique_Number"
        Me.txtUnique_Number.Size = New System.Drawing.Size(52, 20)
        Me.txtUnique_Number.TabIndex = 0
        Me.txtUnique_Number.Text = "00"
        Me.txtUnique_Number.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_UniqueNumber
        '
        Me.Label_UniqueNumber.AutoSize = True
        Me.Label_UniqueNumber.Location = New System.Drawing.Point(16, 17)
        Me.Label_UniqueNumber.Name = "Label_UniqueNumber"
        Me.Label_UniqueNumber.Size = New System.Drawing.Size(81, 13)
        Me.Label_UniqueNumber.TabIndex = 15
        Me.Label_UniqueNumber.Text = "Unique Number"
        '
        'lblUniqueIdentifierExample
        '
        Me.lblUniqueIdentifierExample.AutoSize = True
        Me.lblUniqueIdentifierExample.Location = New System.Drawing.Point(175, 17)
        Me.lblUniqueIdentifierExample.Name = "lblUniqueIdentifierExample"
        Me.lblUniqueIdentifierExample.Size = New System.Drawing.Size(81, 13)
        Me.lblUniqueIdentifierExample.TabIndex = 16
        Me.lblUniqueIdentifierExample.Text = "( from 01 to 99 )"
        '
        'txtReferenceNumber
        '
        Me.txtReferenceNumber.Location = New System.Drawing.Point(117, 40)
        Me.txtReferenceNumber.Name = "txtReferenceNumber"
        Me.txtReferenceNumber.Size = New System.Drawing.Size(63, 20)
        Me.txtReferenceNumber.TabIndex = 1
        Me.txtReferenceNumber.Text = "00000"
        Me.txtReferenceNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Reference
        '
        Me.Label_Reference.AutoSize = True
        Me.Label_Reference.Location = New System.Drawing.Point(16, 43)
        Me.Label_Reference.Name = "Label_Reference"
        Me.Label_Reference.Size = New System.Drawing.Size(67, 13)
        Me.Label_Reference.TabIndex = 18
        Me.Label_Reference.Text = "Ref. Number"
        '
        'frmAcombaCompanyEditor
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(990, 219)
        Me.Controls.Add(Me.txtReferenceNumber)
        Me.Controls.Add(Me.Label_Reference)
        Me.Controls.Add(Me.lblUniqueIdentifierExample)
        Me.Controls.Add(Me.txtUnique_Number)
        Me.Controls.Add(Me.Label_UniqueNumber)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdImportPath)
        Me.Controls.Add(Me.cmdExportPath)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtExportPath)
        Me.Controls.Add(Me.Label_ExportPath)
        Me.Controls.Add(Me.txtImportPath)
        Me.Controls.Add(Me.Label_ImportPath)
        Me.Controls.Add(Me.txtIdentifier)
        Me.Controls.Add(Me.Label_Identifier)
        Me.Controls.Add(Me.txtCompanyName)
        Me.Controls.Add(Me.Label_CompanyName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAcombaCompanyEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Acomba Company Editor"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_CompanyName As Label
    Friend WithEvents txtCompanyName As TextBox
    Friend WithEvents txtIdentifier As TextBox
    Friend WithEvents Label_Identifier As Label
    Friend WithEvents txtImportPath As TextBox
    Friend WithEvents Label_ImportPath As Label
    Friend WithEvents txtAccountNumber As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtExportPath As TextBox
    Friend WithEvents Label_ExportPath As Label
    Friend WithEvents cmdCancel As Button
    Friend WithEvents cmdSave As Button
    Friend WithEvents lblID As Label
    Friend WithEvents cmdExportPath As Button
    Friend WithEvents cmdImportPath As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtUnique_Number As TextBox
    Friend WithEvents Label_UniqueNumber As Label
    Friend WithEvents lblUniqueIdentifierExample As Label
    Friend WithEvents txtReferenceNumber As TextBox
    Friend WithEvents Label_Reference As Label
End Class
