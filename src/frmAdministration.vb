''' <summary>
''' Settings and registration form for the site. Loading fills the controls from global settings,
''' the registry and a cached entitlement table. The option controls write their globals as soon as
''' they change, and OK persists them with SaveProgramSettings. Registration pairs a generated GUID
''' with a server row in `tblsites` through the REST helpers, and the returned server ID and GUID go
''' to the registry. Each registration attempt ends with a fresh entitlement fetch, which lists the
''' modules, caches them in the registry and tells frmMain to refresh. LoadTheForm either runs that
''' load-and-fetch hidden and closes, or shows the form as a dialog opened on a chosen tab.
''' </summary>
Public Class frmAdministration
    Private msModuleName As String = "frmAdministration"
    ''' <summary>
    ''' True only while the parameterless LoadTheForm runs, so cmdGetEntitlement_Click skips its
    ''' "Got it" message box.
    ''' </summary>
    Private mbInAutoMode As Boolean = False
    Public Enum OpenReason
        SecondsToWaitForWebPage = 1
    End Enum

    ''' <summary>
    ''' Only the site name is required. An empty or all-space name turns the box pink and returns
    ''' False. If an exception is logged, the result also stays False.
    ''' </summary>
    Private Function ValidateControls() As Boolean
        Dim bReturnValue As Boolean = False

        Try
            Dim iErrorCount As Integer = 0

            If txtSiteName.Text.Trim = "" Then
                iErrorCount += 1
                txtSiteName.BackColor = Color.LightPink
            Else
                txtSiteName.BackColor = SystemColors.Window
            End If

            bReturnValue = (iErrorCount = 0)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ValidateControls", ex.Message, Erl)
        End Try

        Return bReturnValue
    End Function

    ''' <summary>
    ''' With an empty ID a GUID is made at once. With an existing ID the user must confirm. On Yes,
    ''' the security file is deleted before the new GUID replaces the text. On No, the ID and file
    ''' are kept.
    ''' </summary>
    Private Sub cmdGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerate.Click
        Try
            Dim bDoIt As Boolean = False

            If txtUniqueID.Text.Trim = "" Then
                bDoIt = True
            Else
                Dim sMsg As String = ""
                sMsg += "Are you sure you want to overwrite the existing ID?" & vbNewLine
                sMsg += vbNewLine
                sMsg += "If the present ID is registered, the application" & vbNewLine
                sMsg += "will stop working." & vbNewLine
                sMsg += vbNewLine
                sMsg += "Continue gererating a new key?" & vbNewLine

                If MsgBox(sMsg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    bDoIt = True
                    If IO.File.Exists(gsSecurityFile) Then
                        IO.File.Delete(gsSecurityFile)
                    End If
                End If
            End If

            If bDoIt Then
                txtUniqueID.Text = Guid.NewGuid.ToString
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdGenerate_Click", ex.Message, Erl)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing unless ValidateControls passes. The Finally block re-fetches entitlements on
    ''' every path, including failed validation and logged errors.
    ''' </summary>
    Private Sub cmdRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegister.Click
        Try
            If ValidateControls() Then
                Dim ValueP1 As New Specialized.NameValueCollection
                Dim bOk As Boolean = False
                Dim sSQL As String

                sSQL = ""
                sSQL += " Select * "
                sSQL += " From `garneren`.`tblsites` "
                ' Backslashes are doubled before quotes are doubled, so an ID like O'B\x is sent
                ' as O''B\\x inside the quoted literal.
                sSQL += " Where UniqueID = '" & txtUniqueID.Text.Replace("\", "\\").Replace("'", "''") & "'"
                Dim dt As DataTable = RESTBigGet(sSQL)

                ' A known ID reuses the server row's ID and may proceed only when its AllowUpdate
                ' column is 1. For example, a row with ID 42 and AllowUpdate 0 ends in "Not
                ' Allowed". An unknown ID inserts a new row, and the RESTInsert result becomes the
                ' server ID.
                If dt.Rows.Count > 0 Then
                    lblServerID.Text = dt.Rows(0).Item("ID").ToString
                    bOk = (dt.Rows(0).Item("AllowUpdate") = 1)
                Else
                    ValueP1.Add("SiteName", txtSiteName.Text)
                    ValueP1.Add("UniqueID", txtUniqueID.Text)
                    ValueP1.Add("IP_Internal", GetIPv4Addresses)
                    ValueP1.Add("ComputerName", My.Computer.Name)
                    ValueP1.Add("UserName", My.User.Name)

                    lblServerID.Text = RESTInsert("`garneren`.`tblsites`", ValueP1)
                    bOk = True
                End If

                If bOk Then
                    ValueP1 = New Specialized.NameValueCollection
                    ValueP1.Add("SiteName", txtSiteName.Text)
                    ValueP1.Add("UniqueID", txtUniqueID.Text)
                    ValueP1.Add("IP_Internal", GetIPv4Addresses)
                    ValueP1.Add("ComputerName", My.Computer.Name)
                    ValueP1.Add("UserName", My.User.Name)
                    ' AllowUpdate is set back to 0 on every successful pass. A later registration
                    ' with the same ID is therefore refused until the server row is set to 1
                    ' again.
                    ValueP1.Add("AllowUpdate", CStr(0))

                    ' Local state changes only when the update result equals 1. The ComputerName
                    ' write result is ignored. The GUID is written only after the ServerID write
                    ' succeeds, and settings are saved only after both succeed.
                    If MakeZeroIfNull(RESTUpdate("`garneren`.`tblsites`", CLng(lblServerID.Text), ValueP1), "") = 1 Then
                        gsSiteName = txtSiteName.Text
                        WriteToRegistry(Security_e.ComputerName, My.Computer.Name)
                        If WriteToRegistry(Security_e.ServerID, lblServerID.Text) Then
                            If WriteToRegistry(Security_e.UniqueIdentifier, txtUniqueID.Text) Then
                                gsUniqueID = txtUniqueID.Text
                                SaveProgramSettings()
                                MsgBox("Registered")
                            End If
                        End If
                    End If
                Else
                    MsgBox("Not Allowed")
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdRegister_Click", ex.Message, Erl)
        Finally
            cmdGetEntitlement_Click(Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each listed control is passed to TranslateMyControl with this form. A control left off the
    ''' list keeps its designer text.
    ''' </summary>
    Private Sub TranslateThisForm()
        Try
            TranslateMyControl(TabControl1, Me)
            TranslateMyControl(Label_SiteName, Me)
            TranslateMyControl(Label_UniqueID, Me)
            TranslateMyControl(cmdGenerate, Me)
            TranslateMyControl(cmdRegister, Me)
            TranslateMyControl(cmdGetEntitlement, Me)
            TranslateMyControl(Label_Entitlement, Me)
            TranslateMyControl(ListView1, Me)
            TranslateMyControl(Label_VerifyDatabase, Me)
            TranslateMyControl(cmdVerifyDatabase, Me)
            TranslateMyControl(chkDebugLog, Me)
            TranslateMyControl(chkASCII, Me)
            TranslateMyControl(Label_ASCII, Me)
            TranslateMyControl(Label_SecondsToWait, Me)
            TranslateMyControl(Label_Donations, Me)
            TranslateMyControl(rbDeductDonationsFromGiftCardOther, Me)
            TranslateMyControl(rbDonationsFromAutresRecusChargement, Me)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TranslateThisForm", ex.Message, Erl)
        End Try
    End Sub

    ''' <summary>
    ''' Hidden refresh mode: the form is never shown. Load and entitlement fetch run once, and
    ''' Finally closes the form and returns True even when an error was logged.
    ''' </summary>
    Public Function LoadTheForm() As Boolean
        Dim bReturnValue As Boolean = False
        Try
            Me.Visible = False
            mbInAutoMode = True
            frmAdministration_Load(Nothing, Nothing)
            cmdGetEntitlement_Click(Nothing, Nothing)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheForm", ex.Message, Erl)
        Finally
            mbInAutoMode = False
            bReturnValue = True
            Me.Close()
        End Try
        Return bReturnValue
    End Function

    ''' <summary>
    ''' Every close disposes the form, including the close at the end of hidden mode.
    ''' </summary>
    Private Sub frmAdministration_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Dialog mode. The label colour is reset first so an earlier highlight does not remain.
    ''' SecondsToWaitForWebPage opens the second tab (index 1) with the seconds label highlighted.
    ''' Returns True only if ShowDialog returned without an exception.
    ''' </summary>
    Public Function LoadTheForm(ByVal Reason As OpenReason, ByRef CallingForm As Form) As Boolean
        Dim bReturnValue As Boolean = False
        Try
            Call Me.frmAdministration_Load(Nothing, Nothing)
            Label_SecondsToWait.BackColor = SystemColors.Control
            Select Case Reason
                Case OpenReason.SecondsToWaitForWebPage
                    TabControl1.SelectedTab = TabControl1.TabPages(1)
                    Label_SecondsToWait.BackColor = Color.LightPink
            End Select
            Me.ShowDialog(CallingForm)

            bReturnValue = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheForm", ex.Message, Erl)
        End Try
        Return bReturnValue
    End Function

    Private Sub frmAdministration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            TranslateThisForm()

            LoadProgramSettings()

            txtSiteName.Text = gsSiteName

            ' The tolerance list runs from 0.00 to 0.10 in steps of 0.01. For example, iCount 5
            ' gives 5/100 = 0.05, shown as "0.05".
            cboTolerence.Items.Clear()
            For iCount As Integer = 0 To 10
                cboTolerence.Items.Add(FormatNumber(iCount / 100, 2))
            Next iCount
            cboTolerence.Text = FormatNumber(gdTolerence, 2)

            cboSecondsToWaitForWebPages.Text = CStr(giSecondsToWaitForWebPage)
            rbDeductDonationsFromGiftCardOther.Checked = gbrbDeductDonationsFromGiftCardOther

            Dim sServerID As String = ""
            ' The server ID label changes only when the registry read succeeds.
            If ReadFromRegistry(Security_e.ServerID, sServerID) Then
                lblServerID.Text = CStr(MakeZeroIfNull(sServerID, ""))
            End If
            If ReadFromRegistry(Security_e.UniqueIdentifier, gsUniqueID) Then
                txtUniqueID.Text = gsUniqueID
            End If

            chkASCII.Checked = gbExportInASCII

            Dim sData As String = ""

            ListView1.Items.Clear()

            ' The cached table is read by column position (0 module, 1 expiry, 2 active), while
            ' the live fetch reads the same fields by name. The two views match only if the cached
            ' string keeps that column order.
            If ReadFromRegistry(Security_e.EntitledModulesData, sData) Then
                Dim dt As DataTable = StringToDataTable(sData)

                If dt.Rows.Count > 0 Then
                    For Each dr As DataRow In dt.Rows
                        Dim lv As New ListViewItem
                        lv.Text = ReturnModuleName(CType(MakeZeroIfNull(dr.Item(0), ""), Modules_e))
                        lv.SubItems.Add(dr.Item(1))
                        ' Active shows "True" only when its numeric value is exactly 1. "0" and
                        ' "2" both show "False".
                        lv.SubItems.Add(IIf(CDbl(dr.Item(2).ToString) = 1, "True", "False"))
                        ListView1.Items.Add(lv)
                    Next dr
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "frmAdministration_Load", ex.Message, Erl)
        End Try
    End Sub

    Private Sub cmdGetEntitlement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetEntitlement.Click
        Dim dtEntitlements As New DataTable
        Try
            ' The list is cleared first, so a failed fetch leaves it empty.
            ' frmMain.RefreshEntitlements is called whether or not the fetch succeeded.
            ListView1.Items.Clear()
            If GetEntitlements(dtEntitlements) Then
                For Each dr As DataRow In dtEntitlements.Rows
                    Dim lv As New ListViewItem
                    lv.Text = ReturnModuleName(CType(MakeZeroIfNull(dr.Item("tblmodules_id"), ""), Modules_e))
                    lv.SubItems.Add(dr.Item("Expiry"))
                    lv.SubItems.Add(IIf(CDbl(dr.Item("Active").ToString) = 1, "True", "False"))
                    ListView1.Items.Add(lv)
                Next
                ' The registry cache is overwritten only when at least one row came back. An empty
                ' result keeps the previous cached entitlements for the next load.
                If ListView1.Items.Count > 0 Then
                    Dim sData As String = DataTableToString(dtEntitlements)
                    If WriteToRegistry(Security_e.EntitledModulesData, sData) Then
                        If mbInAutoMode Then
                        Else
                            MsgBox("Got it")
                        End If
                    End If
                End If
            End If
            frmMain.RefreshEntitlements()
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdGetEntitlement_Click", ex.Message, Erl)
        Finally
            dtEntitlements.Dispose()
            dtEntitlements = Nothing
        End Try
    End Sub

    Private Sub lblUniqueID_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_UniqueID.DoubleClick

    End Sub

    ''' <summary>
    ''' Right-click with Ctrl held opens the password prompt. The server administration dialog opens
    ''' only if that prompt returns True. Exceptions here are swallowed without logging.
    ''' </summary>
    Private Sub lblUniqueID_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_UniqueID.MouseUp
        Try
            If e.Button = Windows.Forms.MouseButtons.Right And My.Computer.Keyboard.CtrlKeyDown Then
                If frmPassword.LoadTheForm(Me) Then
                    frmAdministrationServer.ShowDialog()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lblUniqueID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_UniqueID.Click

    End Sub

    ''' <summary>
    ''' VerifyDatabase runs synchronously under a wait cursor, and the completion message follows
    ''' once it returns.
    ''' </summary>
    Private Sub cmdVerifyDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerifyDatabase.Click
        Cursor = Windows.Forms.Cursors.WaitCursor
        VerifyDatabase()
        Cursor = Windows.Forms.Cursors.Default
        MsgBox("Verification Completed")
    End Sub

    ''' <summary>
    ''' Takes effect immediately in memory and toggles the debug indicator on the main form.
    ''' </summary>
    Private Sub chkDebugLog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDebugLog.CheckedChanged
        gbEnableDebugLog = chkDebugLog.Checked
        frmMain.lblDebugMode.Visible = gbEnableDebugLog
    End Sub

    Private Sub cmdResetFormPositions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetFormPositions.Click
        ' DeleteSetting removes the whole FormPosition section stored under the assembly name in
        ' the VB program-settings registry area.
        DeleteSetting(My.Application.Info.AssemblyName, "FormPosition")
        MsgBox("Form Positions have been reset")
    End Sub

    ''' <summary>
    ''' Jet needs the file free, so the open connection is closed and dropped first. The file is
    ''' moved to TempData.db and compacted back to gsDatabasePath in Engine Type 5 format. If a
    ''' step throws, the connection is opened again on gsDatabasePath; when the compaction itself
    ''' threw, the data stays in TempData.db and gsDatabasePath has no file to open.
    ''' </summary>
    Private Sub cmdCompactAndRepair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompactAndRepair.Click
        Try
            ' The prompt is English only when gsLangage is exactly "English"; any other value gets
            ' the French text.
            Dim sMsg As String = IIf(gsLangage = "English", "Make sure nobody else has the program opened." & vbNewLine & "Click OK to continue", "Assurez-vous que personne d'autre n'a le programme ouvert" & vbNewLine & "Cliquez sur OK pour continuer")
            If MsgBox(sMsg, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                If db.State = ConnectionState.Open Then
                    db.Close()
                End If

                db.Dispose()
                db = Nothing

                Dim oJetEngine As New JRO.JetEngine
                Dim sTempDBName As String = My.Application.Info.DirectoryPath & "\TempData.db"

                ' A leftover TempData.db is removed because File.Move fails when the destination
                ' already exists. After a successful compaction the temporary copy stays until the
                ' next run deletes it here.
                If IO.File.Exists(sTempDBName) Then
                    IO.File.Delete(sTempDBName)
                End If
                IO.File.Move(gsDatabasePath, sTempDBName)

                Call oJetEngine.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & sTempDBName, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDatabasePath & ";Jet OLEDB:Engine Type=5")

                ' The success message appears only if reconnecting to the compacted file succeeds.
                If ConnectToDatabase(db, "") Then
                    MsgBox(IIf(gsLangage = "English", "OK", "Terminé"))
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdCompactAndRepair_Click", ex.Message, Erl)
            ConnectToDatabase(db, "")
        End Try
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' The handlers below have already copied control values into the globals, and this step
        ' persists them. Closing happens only when the save reports success.
        If SaveProgramSettings() Then
            Me.Close()
        End If
    End Sub

    Private Sub cboTolerence_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTolerence.SelectedIndexChanged
        ' The combo text is parsed as a number, so "0.05" sets gdTolerence to 0.05.
        gdTolerence = CDbl(cboTolerence.Text)
    End Sub

    Private Sub chkASCII_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkASCII.CheckedChanged
        gbExportInASCII = chkASCII.Checked
    End Sub

    Private Sub cboSecondsToWaitForWebPages_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSecondsToWaitForWebPages.SelectedIndexChanged
        ' The text goes through MakeZeroIfNull before CInt, and the integer result becomes the
        ' page wait in seconds.
        giSecondsToWaitForWebPage = CInt(MakeZeroIfNull(cboSecondsToWaitForWebPages.Text, ""))
    End Sub

    ''' <summary>
    ''' Closes without calling SaveProgramSettings. Globals already changed by the option handlers
    ''' keep their new values in memory.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This radio button and the next each set the shared flag from whichever handler runs, true
    ''' for this one and false for the other.
    ''' </summary>
    Private Sub rbDeductDonationsFromGiftCardOther_CheckedChanged(sender As Object, e As EventArgs) Handles rbDeductDonationsFromGiftCardOther.CheckedChanged
        gbrbDeductDonationsFromGiftCardOther = True
    End Sub

    Private Sub rbDonationsFromAutresRecusChargement_CheckedChanged(sender As Object, e As EventArgs) Handles rbDonationsFromAutresRecusChargement.CheckedChanged
        gbrbDeductDonationsFromGiftCardOther = False
    End Sub

    Private Sub Label_SiteName_Click(sender As Object, e As EventArgs) Handles Label_SiteName.Click

    End Sub
End Class
