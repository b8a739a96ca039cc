<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClearViewSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClearViewSettings))
        Me.lblURL = New System.Windows.Forms.Label()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdURL = New System.Windows.Forms.Button()
        Me.txtSupName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSetAsDefault = New System.Windows.Forms.Button()
        Me.Label_Multi_User = New System.Windows.Forms.Label()
        Me.chkMultiUser = New System.Windows.Forms.CheckBox()
        Me.cmdLoadFromDefaults = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblURL
        '
        Me.lblURL.Location = New System.Drawing.Point(17, 27)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(96, 13)
        Me.lblURL.TabIndex = 0
        Me.lblURL.Text = "Web URL"
        Me.lblURL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(119, 24)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(311, 20)
        Me.txtURL.TabIndex = 1
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(119, 50)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(198, 20)
        Me.txtUserName.TabIndex = 3
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(17, 53)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(96, 13)
        Me.lblUserName.TabIndex = 2
        Me.lblUserName.Text = "User Name"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(119, 76)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(198, 20)
        Me.txtPassword.TabIndex = 5
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(17, 79)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(96, 13)
        Me.lblPassword.TabIndex = 4
        Me.lblPassword.Text = "Password"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(331, 203)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(99, 23)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(226, 203)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(99, 23)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdURL
        '
        Me.cmdURL.Location = New System.Drawing.Point(436, 22)
        Me.cmdURL.Name = "cmdURL"
        Me.cmdURL.Size = New System.Drawing.Size(19, 23)
        Me.cmdURL.TabIndex = 8
        Me.cmdURL.Text = "<"
        Me.cmdURL.UseVisualStyleBackColor = True
        '
        'txtSupName
        '
        Me.txtSupName.Location = New System.Drawing.Point(119, 102)
        Me.txtSupName.Name = "txtSupName"
        Me.txtSupName.Size = New System.Drawing.Size(198, 20)
        Me.txtSupName.TabIndex = 10
        Me.txtSupName.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(17, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "SupName"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label1.Visible = False
        '
        'cmdSetAsDefault
        '
        Me.cmdSetAsDefault.Location = New System.Drawing.Point(59, 174)
        Me.cmdSetAsDefault.Name = "cmdSetAsDefault"
        Me.cmdSetAsDefault.Size = New System.Drawing.Size(123, 23)
        Me.cmdSetAsDefault.TabIndex = 11
        Me.cmdSetAsDefault.Text = "Set as Default"
        Me.cmdSetAsDefault.UseVisualStyleBackColor = True
        '
        'Label_Multi_User
        '
        Me.Label_Multi_User.Location = New System.Drawing.Point(17, 131)
        Me.Label_Multi_User.Name = "Label_Multi_User"
        Me.Label_Multi_User.Size = New System.Drawing.Size(96, 13)
        Me.Label_Multi_User.TabIndex = 12
        Me.Label_Multi_User.Text = "Multi-User"
        Me.Label_Multi_User.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkMultiUser
        '
        Me.chkMultiUser.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkMultiUser.Location = New System.Drawing.Point(119, 130)
        Me.chkMultiUser.Name = "chkMultiUser"
        Me.chkMultiUser.Size = New System.Drawing.Size(311, 38)
        Me.chkMultiUser.TabIndex = 13
        Me.chkMultiUser.Text = "Check if each user has their own credentials."
        Me.chkMultiUser.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkMultiUser.UseVisualStyleBackColor = True
        '
        'cmdLoadFromDefaults
        '
        Me.cmdLoadFromDefaults.Location = New System.Drawing.Point(59, 203)
        Me.cmdLoadFromDefaults.Name = "cmdLoadFromDefaults"
        Me.cmdLoadFromDefaults.Size = New System.Drawing.Size(123, 23)
        Me.cmdLoadFromDefaults.TabIndex = 14
        Me.cmdLoadFromDefaults.Text = "Load from Defaults"
        Me.cmdLoadFromDefaults.UseVisualStyleBackColor = True
        '
        'frmClearViewSettings
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(486, 267)
        Me.Controls.Add(Me.cmdLoadFromDefaults)
        Me.Controls.Add(Me.chkMultiUser)
        Me.Controls.Add(Me.Label_Multi_User)
        Me.Controls.Add(Me.cmdSetAsDefault)
        Me.Controls.Add(Me.txtSupName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdURL)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.lblURL)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClearViewSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ClearView Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblURL As Label
    Friend WithEvents txtURL As TextBox
    Friend WithEvents txtUserName As TextBox
    Friend WithEvents lblUserName As Label
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents lblPassword As Label
    Friend WithEvents cmdSave As Button
    Friend WithEvents cmdCancel As Button
    Friend WithEvents cmdURL As Button
    Friend WithEvents txtSupName As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdSetAsDefault As Button
    Friend WithEvents Label_Multi_User As Label
    Friend WithEvents chkMultiUser As CheckBox
    Friend WithEvents cmdLoadFromDefaults As Button
End Class
