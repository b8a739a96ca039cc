<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOverwriteConfirmation
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_Question = New System.Windows.Forms.Label()
        Me.cmdYes = New System.Windows.Forms.Button()
        Me.cmdYesToAll = New System.Windows.Forms.Button()
        Me.cmdNo = New System.Windows.Forms.Button()
        Me.cmdNoToAll = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Question
        '
        Me.Label_Question.Location = New System.Drawing.Point(12, 12)
        Me.Label_Question.Name = "Label_Question"
        Me.Label_Question.Size = New System.Drawing.Size(336, 40)
        Me.Label_Question.TabIndex = 0
        Me.Label_Question.Text = "This entry already exists. Do you want to overwrite it?"
        '
        'cmdYes
        '
        Me.cmdYes.Location = New System.Drawing.Point(12, 60)
        Me.cmdYes.Name = "cmdYes"
        Me.cmdYes.Size = New System.Drawing.Size(78, 23)
        Me.cmdYes.TabIndex = 1
        Me.cmdYes.Text = "Yes"
        Me.cmdYes.UseVisualStyleBackColor = True
        '
        'cmdYesToAll
        '
        Me.cmdYesToAll.Location = New System.Drawing.Point(96, 60)
        Me.cmdYesToAll.Name = "cmdYesToAll"
        Me.cmdYesToAll.Size = New System.Drawing.Size(78, 23)
        Me.cmdYesToAll.TabIndex = 2
        Me.cmdYesToAll.Text = "Yes to All"
        Me.cmdYesToAll.UseVisualStyleBackColor = True
        '
        'cmdNo
        '
        Me.cmdNo.Location = New System.Drawing.Point(180, 60)
        Me.cmdNo.Name = "cmdNo"
        Me.cmdNo.Size = New System.Drawing.Size(78, 23)
        Me.cmdNo.TabIndex = 3
        Me.cmdNo.Text = "No"
        Me.cmdNo.UseVisualStyleBackColor = True
        '
        'cmdNoToAll
        '
        Me.cmdNoToAll.Location = New System.Drawing.Point(264, 60)
        Me.cmdNoToAll.Name = "cmdNoToAll"
        Me.cmdNoToAll.Size = New System.Drawing.Size(78, 23)
        Me.cmdNoToAll.TabIndex = 4
        Me.cmdNoToAll.Text = "No to All"
        Me.cmdNoToAll.UseVisualStyleBackColor = True
        '
        'frmOverwriteConfirmation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 95)
        Me.Controls.Add(Me.cmdNoToAll)
        Me.Controls.Add(Me.cmdNo)
        Me.Controls.Add(Me.cmdYesToAll)
        Me.Controls.Add(Me.cmdYes)
        Me.Controls.Add(Me.Label_Question)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOverwriteConfirmation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Overwrite"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label_Question As Label
    Friend WithEvents cmdYes As Button
    Friend WithEvents cmdYesToAll As Button
    Friend WithEvents cmdNo As Button
    Friend WithEvents cmdNoToAll As Button
End Class
