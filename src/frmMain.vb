''' <summary>
''' Main MDI window of the program. Its Load handler runs the start-up calls in a fixed order, then
''' refreshes module entitlements from cached registry data and applies the chosen language. Menu
''' items open child forms inside this window through ShowChild, or call a dialog's LoadTheForm. The
''' Companies menu is rebuilt from the database each time it drops down, and each item carries its
''' company ID in Tag. mbClearviewLoggedIn keeps the session state so that a language change can
''' redraw the session label.
''' </summary>
Public Class frmMain
    Private msModuleName As String = "frmMain"

    Private Sub TranslateThisForm()
        Try
            ' The company items are rebuilt each time the menu opens, so they are removed first
            ' and never stored as captions to translate.
            ClearCompanyMenuItems()
            TranslateMyControl(Me.MenuStrip1, Me)
            ' Redraws the session label from the stored flag, so its English or French text
            ' follows gsLangage after a language change.
            SetClearviewSessionState(mbClearviewLoggedIn)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TranslateThisForm", ex.Message, Erl)
        End Try
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LoadFormPosition(Me)
            LoadProgramSettings()
            ConnectToDatabase(db)
            VerifyApplicationVersion()
            ConnectToDatabase(dbTransaltion, gsTransaltionDatabasePath)
            ReadFromRegistry(Security_e.UniqueIdentifier, gsUniqueID)
            LogOpenOnTheServer()
            ' Silent refresh of the entitlements; it ends with RefreshEntitlements.
            frmAdministration.LoadTheForm()
            ' Running it twice gives the same result, since each run first disables both menus and
            ' then rebuilds them from the cache.
            RefreshEntitlements()
            ' This raises SelectedIndexChanged, but that handler exits because gsLangage already
            ' equals the item. Translation therefore happens once, on the next line.
            cboLanguage.SelectedItem = gsLangage
            TranslateThisForm()
            SetStatus("")
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "frmMain_Load", ex.Message, Erl)
        End Try
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormPosition(Me)
    End Sub

    ''' <summary>
    ''' A licensed module's menu is enabled only while the cached entitlement for it is active (1)
    ''' and its expiry date is today or later. Without cached data every module stays disabled.
    ''' </summary>
    Public Sub RefreshEntitlements()
        Try
            ' Both menus start disabled, so a module whose row is missing, inactive or expired
            ' stays off. An exception before the loop ends also leaves the remaining menus off.
            mnuAccountingSummary.Enabled = False
            mnuSyvanixInvoice.Enabled = False

            Dim sData As String = ""
            If ReadFromRegistry(Security_e.EntitledModulesData, sData) Then
                Dim dt As DataTable = StringToDataTable(sData)
                For Each dr As DataRow In dt.Rows
                    Dim bActive As Boolean = (MakeZeroIfNull(dr.Item(2), "") = 1)
                    ' The time part is dropped before comparing, so an expiry dated today passes
                    ' all day and one dated yesterday fails. A value that is not a date fails too.
                    Dim bNotExpired As Boolean = IsDate(dr.Item(1)) AndAlso CDate(dr.Item(1)).Date >= Today
                    If bActive And bNotExpired Then
                        ' Column 0 holds the module number, and rows for any other number are
                        ' ignored. A second row for the same module can only turn its menu on,
                        ' never off.
                        Select Case CInt(MakeZeroIfNull(dr.Item(0), ""))
                            Case Modules_e.AccountSummary
                                mnuAccountingSummary.Enabled = True
                            Case Modules_e.SyvanixInvoice
                                mnuSyvanixInvoice.Enabled = True
                        End Select
                    End If
                Next
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "RefreshEntitlements", ex.Message, Erl)
        End Try
    End Sub

    ''' <summary>
    ''' Written by SetClearviewSessionState and read back by TranslateThisForm, so a redraw keeps
    ''' the current state.
    ''' </summary>
    Private mbClearviewLoggedIn As Boolean = False

    Public Sub SetClearviewSessionState(ByVal bLoggedIn As Boolean)
        Try
            mbClearviewLoggedIn = bLoggedIn
            If bLoggedIn Then
                lblClearviewSession.Text = "ClearView: " & IIf(gsLangage = "English", "Connected", "Connecté")
                lblClearviewSession.BackColor = Color.LightGreen
            Else
                lblClearviewSession.Text = "ClearView: " & IIf(gsLangage = "English", "Not Connected", "Non connecté")
                lblClearviewSession.BackColor = Color.LightPink
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SetClearviewSessionState", ex.Message, Erl)
        End Try
    End Sub

    Private Sub ShowChild(ByVal MyForm As Form)
        Try
            ' Each menu passes a form's default instance, so a form that is already open is shown
            ' and brought to the front again rather than opened twice.
            MyForm.MdiParent = Me
            MyForm.Show()
            MyForm.BringToFront()
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ShowChild", ex.Message, Erl)
        End Try
    End Sub

    Private Sub ClearCompanyMenuItems()
        ' Walks backward from the last item to the one after mnuCompaniesSeparator, so a removal
        ' never shifts an item not yet visited; the separator and the items above it stay.
        ' Example: with the separator at index 2 and 6 items, indexes 5, 4 and 3 are removed.
        For i As Integer = mnuCompanies.DropDownItems.Count - 1 To mnuCompanies.DropDownItems.IndexOf(mnuCompaniesSeparator) + 1 Step -1
            mnuCompanies.DropDownItems.RemoveAt(i)
        Next
    End Sub

    Private Sub mnuCompanies_DropDownOpening(sender As Object, e As EventArgs) Handles mnuCompanies.DropDownOpening
        Try
            ClearCompanyMenuItems()
            Dim dt As New DataTable
            ' When CompaniesToDataTable returns False, only the fixed items remain, since the old
            ' company items were already removed.
            If CompaniesToDataTable(dt, 0) Then
                For Each dr As DataRow In dt.Rows
                    Dim MyItem As New ToolStripMenuItem(dr("Company_Name").ToString)
                    MyItem.Tag = CLng(dr("ID"))
                    AddHandler MyItem.Click, AddressOf mnuCompany_Click
                    mnuCompanies.DropDownItems.Add(MyItem)
                Next
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "mnuCompanies_DropDownOpening", ex.Message, Erl)
        End Try
    End Sub

    Private Sub mnuCompany_Click(sender As Object, e As EventArgs)
        ' sender is Object, so reading Tag this way is late bound; the Long stored when the menu
        ' dropped down comes back here.
        Dim ID As Long = CLng(sender.Tag)
        frmAcombaCompanyEditor.LoadTheForm(ID, Me)
    End Sub

    Private Sub mnuNewCompany_Click(sender As Object, e As EventArgs) Handles mnuNewCompany.Click
        frmAcombaCompanyEditor.LoadTheForm(0, Me)
    End Sub

    Private Sub mnuImportStores_Click(sender As Object, e As EventArgs) Handles mnuImportStores.Click
        frmClearViewNavigator.LoadTheForm(WhatToFetch_e.Companies_e, Me, New DataSet, 0, Today, Today, False)
    End Sub

    Private Sub mnuChartOfAccounts_Click(sender As Object, e As EventArgs) Handles mnuChartOfAccounts.Click
        ShowChild(frmChartOfAccounts)
    End Sub

    Private Sub mnuExportedToAcomba_Click(sender As Object, e As EventArgs) Handles mnuExportedToAcomba.Click
        ShowChild(frmExportedToAcomba)
    End Sub

    Private Sub mnuAccountingSummary_Click(sender As Object, e As EventArgs) Handles mnuAccountingSummary.Click
        ShowChild(frmAccountingSummary)
    End Sub

    Private Sub mnuSyvanixInvoice_Click(sender As Object, e As EventArgs) Handles mnuSyvanixInvoice.Click
        ShowChild(frmMartinSyvanixInvoice)
    End Sub

    Private Sub mnuClearviewSession_Click(sender As Object, e As EventArgs) Handles mnuClearviewSession.Click
        ShowChild(frmClearviewSession)
    End Sub

    Private Sub mnuClearViewSettings_Click(sender As Object, e As EventArgs) Handles mnuClearViewSettings.Click
        frmClearViewSettings.LoadTheForm(Me)
    End Sub

    Private Sub mnuMFA_Click(sender As Object, e As EventArgs) Handles mnuMFA.Click
        ShowChild(frmMFA)
    End Sub

    Private Sub mnuTransfers_Click(sender As Object, e As EventArgs) Handles mnuTransfers.Click
        ShowChild(frmTransfers)
    End Sub

    Private Sub mnuCashSheet_Click(sender As Object, e As EventArgs) Handles mnuCashSheet.Click
        ShowChild(frmCashSheet)
    End Sub

    Private Sub mnuLabourAdjustments_Click(sender As Object, e As EventArgs) Handles mnuLabourAdjustments.Click
        ShowChild(frmLabourAdjustments)
    End Sub

    Private Sub mnuAdministration_Click(sender As Object, e As EventArgs) Handles mnuAdministration.Click
        ' Passes 0 and this form, unlike the call without arguments made silently at load.
        frmAdministration.LoadTheForm(0, Me)
    End Sub

    ''' <summary>
    ''' The language applies at once: this form and the open forms that can translate themselves
    ''' are translated again; the others pick it up when they next load.
    ''' </summary>
    Private Sub cboLanguage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLanguage.SelectedIndexChanged
        Try
            ' Stops when nothing is selected or the choice is already the current language. This
            ' also ends the re-entry set off by frmMain_Load.
            If cboLanguage.SelectedItem Is Nothing OrElse gsLangage = cboLanguage.SelectedItem.ToString Then Exit Sub
            gsLangage = cboLanguage.SelectedItem.ToString
            TranslateThisForm()
            ' Each type is tested with its own If, so a child matching neither type is skipped.
            For Each MyForm As Form In Me.MdiChildren
                If TypeOf MyForm Is frmAccountingSummary Then CType(MyForm, frmAccountingSummary).TranslateThisForm()
                If TypeOf MyForm Is frmMartinSyvanixInvoice Then CType(MyForm, frmMartinSyvanixInvoice).TranslateThisForm()
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cboLanguage_SelectedIndexChanged", ex.Message, Erl)
        End Try
    End Sub
End Class
