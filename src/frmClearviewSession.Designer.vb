<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClearviewSession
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClearviewSession))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdClearSession = New System.Windows.Forms.ToolStripButton()
        Me.cmdGoInAuto = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.cmdConnectManually = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdStop = New System.Windows.Forms.ToolStripButton()
        Me.cmdSession = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdEnableAutoRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.txtURL = New System.Windows.Forms.ToolStripTextBox()
        Me.cmdGo = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LabelRefresh = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblRefreshSeconds = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblUserID = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblAccountName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel9 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel10 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblSessionID = New System.Windows.Forms.ToolStripStatusLabel()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.GroupBoxWait = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblWait = New System.Windows.Forms.Label()
        Me.TimerRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBoxEnterMFA = New System.Windows.Forms.GroupBox()
        Me.lblMfaCode = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblMfaRow = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdContinueFromMFA = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBoxDisplayWait = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.LabelMessage = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBoxWait.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxEnterMFA.SuspendLayout()
        Me.GroupBoxDisplayWait.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdClearSession, Me.cmdGoInAuto, Me.ToolStripButton1, Me.cmdConnectManually, Me.ToolStripSeparator2, Me.cmdStop, Me.cmdSession, Me.ToolStripSeparator1, Me.cmdEnableAutoRefresh, Me.ToolStripSeparator3, Me.ToolStripLabel3, Me.txtURL, Me.cmdGo})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1337, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdClearSession
        '
        Me.cmdClearSession.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdClearSession.Image = CType(resources.GetObject("cmdClearSession.Image"), System.Drawing.Image)
        Me.cmdClearSession.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClearSession.Name = "cmdClearSession"
        Me.cmdClearSession.Size = New System.Drawing.Size(96, 22)
        Me.cmdClearSession.Text = "Clear Session"
        '
        'cmdGoInAuto
        '
        Me.cmdGoInAuto.Image = CType(resources.GetObject("cmdGoInAuto.Image"), System.Drawing.Image)
        Me.cmdGoInAuto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdGoInAuto.Name = "cmdGoInAuto"
        Me.cmdGoInAuto.Size = New System.Drawing.Size(188, 22)
        Me.cmdGoInAuto.Text = "Go to ClearView Automatically"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(40, 22)
        '
        'cmdConnectManually
        '
        Me.cmdConnectManually.Image = CType(resources.GetObject("cmdConnectManually.Image"), System.Drawing.Image)
        Me.cmdConnectManually.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdConnectManually.Name = "cmdConnectManually"
        Me.cmdConnectManually.Size = New System.Drawing.Size(163, 22)
        Me.cmdConnectManually.Text = "Go to ClearView Manually"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'cmdStop
        '
        Me.cmdStop.Image = My.Resources.Resources._Stop
        Me.cmdStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(51, 22)
        Me.cmdStop.Text = "Stop"
        '
        'cmdSession
        '
        Me.cmdSession.Image = My.Resources.Resources.Keys
        Me.cmdSession.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSession.Name = "cmdSession"
        Me.cmdSession.Size = New System.Drawing.Size(66, 22)
        Me.cmdSession.Text = "Session"
        Me.cmdSession.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'cmdEnableAutoRefresh
        '
        Me.cmdEnableAutoRefresh.Image = CType(resources.GetObject("cmdEnableAutoRefresh.Image"), System.Drawing.Image)
        Me.cmdEnableAutoRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEnableAutoRefresh.Name = "cmdEnableAutoRefresh"
        Me.cmdEnableAutoRefresh.Size = New System.Drawing.Size(133, 22)
        Me.cmdEnableAutoRefresh.Text = "Enable Auto Refresh"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(31, 22)
        Me.ToolStripLabel3.Text = "URL:"
        '
        'txtURL
        '
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(200, 25)
        Me.txtURL.Text = "www.mcweb.ca"
        '
        'cmdGo
        '
        Me.cmdGo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdGo.Image = CType(resources.GetObject("cmdGo.Image"), System.Drawing.Image)
        Me.cmdGo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdGo.Name = "cmdGo"
        Me.cmdGo.Size = New System.Drawing.Size(26, 22)
        Me.cmdGo.Text = "Go"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lblStatus, Me.ToolStripStatusLabel2, Me.LabelRefresh, Me.lblRefreshSeconds, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.lblUserID, Me.ToolStripStatusLabel6, Me.ToolStripStatusLabel7, Me.lblAccountName, Me.ToolStripStatusLabel9, Me.ToolStripStatusLabel10, Me.lblSessionID})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 607)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1337, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(42, 17)
        Me.ToolStripStatusLabel1.Text = "Status:"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(29, 17)
        Me.lblStatus.Text = "N/A"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel2.Text = "|"
        '
        'LabelRefresh
        '
        Me.LabelRefresh.Name = "LabelRefresh"
        Me.LabelRefresh.Size = New System.Drawing.Size(62, 17)
        Me.LabelRefresh.Text = "Refresh In:"
        '
        'lblRefreshSeconds
        '
        Me.lblRefreshSeconds.Name = "lblRefreshSeconds"
        Me.lblRefreshSeconds.Size = New System.Drawing.Size(29, 17)
        Me.lblRefreshSeconds.Text = "N/A"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel3.Text = "|"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(44, 17)
        Me.ToolStripStatusLabel4.Text = "UserID:"
        '
        'lblUserID
        '
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(29, 17)
        Me.lblUserID.Text = "N/A"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel6.Text = "|"
        '
        'ToolStripStatusLabel7
        '
        Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
        Me.ToolStripStatusLabel7.Size = New System.Drawing.Size(90, 17)
        Me.ToolStripStatusLabel7.Text = "Account Name:"
        '
        'lblAccountName
        '
        Me.lblAccountName.Name = "lblAccountName"
        Me.lblAccountName.Size = New System.Drawing.Size(29, 17)
        Me.lblAccountName.Text = "N/A"
        '
        'ToolStripStatusLabel9
        '
        Me.ToolStripStatusLabel9.Name = "ToolStripStatusLabel9"
        Me.ToolStripStatusLabel9.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel9.Text = "|"
        '
        'ToolStripStatusLabel10
        '
        Me.ToolStripStatusLabel10.AccessibleDescription = "SessionID:"
        Me.ToolStripStatusLabel10.Name = "ToolStripStatusLabel10"
        Me.ToolStripStatusLabel10.Size = New System.Drawing.Size(60, 17)
        Me.ToolStripStatusLabel10.Text = "SessionID:"
        '
        'lblSessionID
        '
        Me.lblSessionID.Name = "lblSessionID"
        Me.lblSessionID.Size = New System.Drawing.Size(29, 17)
        Me.lblSessionID.Text = "N/A"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 25)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(1337, 582)
        Me.WebBrowser1.TabIndex = 5
        Me.WebBrowser1.Url = New System.Uri("about:blank", System.UriKind.Absolute)
        '
        'GroupBoxWait
        '
        Me.GroupBoxWait.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.GroupBoxWait.Controls.Add(Me.PictureBox1)
        Me.GroupBoxWait.Controls.Add(Me.lblWait)
        Me.GroupBoxWait.Location = New System.Drawing.Point(345, 38)
        Me.GroupBoxWait.Name = "GroupBoxWait"
        Me.GroupBoxWait.Size = New System.Drawing.Size(327, 100)
        Me.GroupBoxWait.TabIndex = 6
        Me.GroupBoxWait.TabStop = False
        Me.GroupBoxWait.Text = "Working"
        Me.GroupBoxWait.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(203, 15)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(79, 79)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblWait
        '
        Me.lblWait.AutoSize = True
        Me.lblWait.Location = New System.Drawing.Point(61, 45)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(112, 13)
        Me.lblWait.TabIndex = 0
        Me.lblWait.Text = "One Moment Please..."
        '
        'TimerRefresh
        '
        Me.TimerRefresh.Enabled = True
        Me.TimerRefresh.Interval = 1000
        '
        'GroupBoxEnterMFA
        '
        Me.GroupBoxEnterMFA.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.GroupBoxEnterMFA.Controls.Add(Me.lblMfaCode)
        Me.GroupBoxEnterMFA.Controls.Add(Me.Label5)
        Me.GroupBoxEnterMFA.Controls.Add(Me.lblMfaRow)
        Me.GroupBoxEnterMFA.Controls.Add(Me.Label2)
        Me.GroupBoxEnterMFA.Controls.Add(Me.cmdContinueFromMFA)
        Me.GroupBoxEnterMFA.Controls.Add(Me.Label1)
        Me.GroupBoxEnterMFA.Location = New System.Drawing.Point(12, 144)
        Me.GroupBoxEnterMFA.Name = "GroupBoxEnterMFA"
        Me.GroupBoxEnterMFA.Size = New System.Drawing.Size(233, 154)
        Me.GroupBoxEnterMFA.TabIndex = 7
        Me.GroupBoxEnterMFA.TabStop = False
        Me.GroupBoxEnterMFA.Text = "MFA"
        Me.GroupBoxEnterMFA.Visible = False
        '
        'lblMfaCode
        '
        Me.lblMfaCode.AutoSize = True
        Me.lblMfaCode.Location = New System.Drawing.Point(122, 117)
        Me.lblMfaCode.Name = "lblMfaCode"
        Me.lblMfaCode.Size = New System.Drawing.Size(27, 13)
        Me.lblMfaCode.TabIndex = 6
        Me.lblMfaCode.Text = "N/A"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(69, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Code:"
        '
        'lblMfaRow
        '
        Me.lblMfaRow.AutoSize = True
        Me.lblMfaRow.Location = New System.Drawing.Point(122, 95)
        Me.lblMfaRow.Name = "lblMfaRow"
        Me.lblMfaRow.Size = New System.Drawing.Size(27, 13)
        Me.lblMfaRow.TabIndex = 4
        Me.lblMfaRow.Text = "N/A"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(69, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Row:"
        '
        'cmdContinueFromMFA
        '
        Me.cmdContinueFromMFA.Location = New System.Drawing.Point(35, 56)
        Me.cmdContinueFromMFA.Name = "cmdContinueFromMFA"
        Me.cmdContinueFromMFA.Size = New System.Drawing.Size(156, 23)
        Me.cmdContinueFromMFA.TabIndex = 2
        Me.cmdContinueFromMFA.Text = "Continue From MFA"
        Me.cmdContinueFromMFA.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Enter the MFA, and click Submit"
        '
        'GroupBoxDisplayWait
        '
        Me.GroupBoxDisplayWait.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.GroupBoxDisplayWait.Controls.Add(Me.PictureBox2)
        Me.GroupBoxDisplayWait.Controls.Add(Me.LabelMessage)
        Me.GroupBoxDisplayWait.Location = New System.Drawing.Point(12, 38)
        Me.GroupBoxDisplayWait.Name = "GroupBoxDisplayWait"
        Me.GroupBoxDisplayWait.Size = New System.Drawing.Size(327, 100)
        Me.GroupBoxDisplayWait.TabIndex = 7
        Me.GroupBoxDisplayWait.TabStop = False
        Me.GroupBoxDisplayWait.Text = "Working"
        Me.GroupBoxDisplayWait.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(203, 15)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(79, 79)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'LabelMessage
        '
        Me.LabelMessage.AutoSize = True
        Me.LabelMessage.Location = New System.Drawing.Point(61, 45)
        Me.LabelMessage.Name = "LabelMessage"
        Me.LabelMessage.Size = New System.Drawing.Size(112, 13)
        Me.LabelMessage.TabIndex = 0
        Me.LabelMessage.Text = "One Moment Please..."
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(251, 144)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(1006, 445)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.Visible = False
        '
        'frmClearviewSession
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1337, 629)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.GroupBoxDisplayWait)
        Me.Controls.Add(Me.GroupBoxWait)
        Me.Controls.Add(Me.GroupBoxEnterMFA)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmClearviewSession"
        Me.Text = "Clearview Session"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBoxWait.ResumeLayout(False)
        Me.GroupBoxWait.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxEnterMFA.ResumeLayout(False)
        Me.GroupBoxEnterMFA.PerformLayout()
        Me.GroupBoxDisplayWait.ResumeLayout(False)
        Me.GroupBoxDisplayWait.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClearSession As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtURL As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmdGoInAuto As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents GroupBoxWait As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblWait As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LabelRefresh As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblRefreshSeconds As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TimerRefresh As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblUserID As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel7 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblAccountName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel9 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel10 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSessionID As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdEnableAutoRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBoxEnterMFA As System.Windows.Forms.GroupBox
    Friend WithEvents cmdContinueFromMFA As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMfaCode As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblMfaRow As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdConnectManually As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBoxDisplayWait As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelMessage As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdGo As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSession As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
