''' <summary>
''' Edits the connection settings held in shared globals (URL, user name, password, SupName and
''' multi-user flag) through a modal dialog. LoadTheForm copies the globals into the controls and
''' shows the form owned by the caller. Only if Save closed it does it copy the controls back and
''' call SaveProgramSettings, so Cancel or the title-bar close leaves the globals unchanged. With
''' multi-user checked, two buttons write SupName, user name and encrypted password to the INI
''' "ClearView" section as shared defaults, or read them back into the text boxes.
''' </summary>
Public Class frmClearViewSettings
    Private msModuleName As String = "frmClearViewSettings"
    ''' <summary>
    ''' Set only by the Save and Cancel handlers and read by LoadTheForm after ShowDialog returns.
    ''' </summary>
    Private mbOK As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Public Function LoadTheForm(ByRef CallingForm As Form) As Boolean
        Dim bRet As Boolean = False
        Try
            ' Reset before showing so a reused instance cannot carry over an earlier Save.
            mbOK = False
            txtURL.Text = gsClearViewURL
            txtUserName.Text = gsClearViewSUserName
            txtPassword.Text = gsClearViewSPassword
            txtSupName.Text = gsClearViewSupName
            chkMultiUser.Checked = gbClearViewMultiUser
            ' Setting Checked above raises CheckedChanged only when the value changes, so this
            ' call keeps the default buttons in step with the loaded flag either way.
            EnableDisableButtons()
            Me.ShowDialog(CallingForm)
            If mbOK Then
                gsClearViewURL = Me.txtURL.Text
                gsClearViewSUserName = Me.txtUserName.Text
                gsClearViewSPassword = Me.txtPassword.Text
                gsClearViewSupName = Me.txtSupName.Text
                gbClearViewMultiUser = Me.chkMultiUser.Checked
                If SaveProgramSettings() Then

                End If
            End If
        Catch ex As Exception
            ' Failures from the dialog or the copy-back are logged and swallowed, so the caller
            ' gets the normal return value instead of an exception.
            WriteToErrorLog(msModuleName, "LoadTheForm", ex.Message, Erl)
        End Try
        Return bRet
    End Function
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        mbOK = True
        Me.Close()
    End Sub
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        mbOK = False
        Me.Close()
    End Sub
    Private Sub lblPassword_DoubleClick(sender As Object, e As EventArgs) Handles lblPassword.DoubleClick
        ShowOrHidePassword(Me.txtPassword)
    End Sub
    Private Sub cmdURL_Click(sender As Object, e As EventArgs) Handles cmdURL.Click
        ' Overwrites whatever address the user had typed with a fixed default.
        Me.txtURL.Text = "https://www.qssweb.com/clearview/mcdsso/mcdsso.aspx"
    End Sub
    Private Sub TranslateThisForm()
        Try
            TranslateMyControl(lblURL, Me)
            TranslateMyControl(lblUserName, Me)
            TranslateMyControl(lblPassword, Me)
            TranslateMyControl(cmdCancel, Me)
            TranslateMyControl(cmdSave, Me)
            TranslateMyControl(Label_Multi_User, Me)
            TranslateMyControl(chkMultiUser, Me)
            TranslateMyControl(cmdSetAsDefault, Me)
            TranslateMyControl(cmdLoadFromDefaults, Me)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TranslateThisForm", ex.Message, Erl)
        End Try

    End Sub
    ''' <summary>
    ''' Translation runs at Load, so captions are set before the dialog becomes visible.
    ''' </summary>
    Private Sub frmClearViewSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TranslateThisForm()
    End Sub
    Private Sub EnableDisableButtons()
        cmdLoadFromDefaults.Enabled = chkMultiUser.Checked
        cmdSetAsDefault.Enabled = chkMultiUser.Checked
    End Sub
    Private Sub cmdSetAsDefault_Click(sender As Object, e As EventArgs) Handles cmdSetAsDefault.Click
        Try
            writeIni("ClearView", "gsClearViewSupName", Me.txtSupName.Text)
            writeIni("ClearView", "gsClearViewSUserName", Me.txtUserName.Text)
            ' The password is encrypted here and decrypted by cmdLoadFromDefaults_Click, so the
            ' two must use matching routines.
            writeIni("ClearView", "gsClearViewSPassword", EncryptString(Me.txtPassword.Text))
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdSetAsDefault_Click", ex.Message, Erl)
        End Try
    End Sub

    Private Sub cmdLoadFromDefaults_Click(sender As Object, e As EventArgs) Handles cmdLoadFromDefaults.Click
        ' Missing keys come back empty and still replace the current text; the globals change only
        ' if the user then saves.
        Me.txtSupName.Text = ReadIni("ClearView", "gsClearViewSupName", "")
        Me.txtUserName.Text = ReadIni("ClearView", "gsClearViewSUserName", "")
        Dim sTemp As String = ReadIni("ClearView", "gsClearViewSPassword", "")
        Me.txtPassword.Text = DecryptString(sTemp)
    End Sub

    Private Sub chkMultiUser_CheckedChanged(sender As Object, e As EventArgs) Handles chkMultiUser.CheckedChanged
        ' The global changes only on Save (LoadTheForm).
        EnableDisableButtons()
    End Sub
End Class
