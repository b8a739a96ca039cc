Imports System.Collections.Specialized

Public Class frmAdministrationServerEditSite
    ''' <summary>
    ''' Passed to modError.WriteToErrorLog as the module name, so logged errors can be traced to
    ''' this form.
    ''' </summary>
    Private msModuleName As String = "frmAdministrationServerEditSite"
    ''' <summary>
    ''' Set only by cmdSave_Click after SaveTheForm succeeds. LoadTheForm reads it once ShowDialog
    ''' returns, so closing the form any other way leaves it False.
    ''' </summary>
    Private mbOK As Boolean

    ''' <summary>
    ''' Fills the fields from the site row, loads the entitlement list and shows the form modally.
    ''' It returns True only if the user saved, so the caller knows whether to refresh.
    ''' </summary>
    Public Function LoadTheForm(ByRef ID As String, ByRef CallingForm As Form) As Boolean
        LoadTheForm = False

        Dim DataSet As New DataTable

        Try
            Dim SQL As String = ""
            SQL &= " Select * "
            SQL &= " from `garneren`.`tblsites` "
            ' Backslashes and single quotes are doubled so the ID stays inside the quoted literal;
            ' for example a'b becomes a''b.
            SQL &= " where id = '" & Replace(Replace(ID, "\", "\\"), "'", "''") & "' "
            SQL &= "  "

            DataSet = modREST.RESTBigGet(SQL)
            ' lblSiteID is set only when a row comes back. With no row, LoadTheList and
            ' SaveTheForm use whatever text the label already holds.
            If DataSet.Rows.Count > 0 Then
                ' If several rows match, each overwrites the fields and the last row's values
                ' remain.
                For i = 0 To DataSet.Rows.Count - 1
                    Me.lblSiteID.Text = ID
                    Me.txtComputerName.Text = DataSet.Rows(i)("ComputerName").ToString()
                    Me.txtIpAddresses.Text = DataSet.Rows(i)("IP_Internal").ToString()
                    Me.txtSiteName.Text = DataSet.Rows(i)("SiteName").ToString()
                    Me.txtUniqueID.Text = DataSet.Rows(i)("UniqueID").ToString()
                    Me.txtUserName.Text = DataSet.Rows(i)("UserName").ToString()
                    ' The text is compared with the number 1 under late binding, so "1" ticks the
                    ' box and any other number clears it. Non-numeric text such as an empty string
                    ' throws, the Catch logs it, and the form is never shown.
                    Me.chkAllowUpdates.Checked = IIf(DataSet.Rows(i)("AllowUpdate").ToString() = 1, 1, 0)
                Next
            End If

            ' Must run after lblSiteID is set, because LoadTheList reads the site ID from that
            ' label.
            LoadTheList()
            ' Blocks until the form closes. Only then is mbOK meaningful.
            Me.ShowDialog(CallingForm)
            If mbOK = True Then
                LoadTheForm = True
            End If
        Catch ex As Exception
            modError.WriteToErrorLog(msModuleName, "LoadTheForm", ex.Message, Erl)
        Finally
            ' Runs whether the query succeeded or threw.
            DataSet.Dispose()
            DataSet = Nothing
        End Try
    End Function


    ''' <summary>
    ''' Rebuilds lstEntitlements from the site's entitlements joined to their module names, sorted
    ''' by module name. It returns True even when there are zero rows, and False only when an
    ''' exception was logged.
    ''' </summary>
    Private Function LoadTheList() As Boolean
        LoadTheList = False

        Dim DataSet As New DataTable

        Try
            ' Cleared first so the repeated reloads after add, edit and delete do not duplicate
            ' rows.
            Me.lstEntitlements.Items.Clear()

            Dim SQL As String = ""
            SQL &= " SELECT `tblentitlements`.`id`, `tblentitlements`.`tblmodules_id`, `tblmodules`.`ModuleName`, `tblentitlements`.`Expiry`, `tblentitlements`.`Active` "
            SQL &= " FROM `garneren`.`tblentitlements` "
            SQL &= " INNER JOIN `garneren`.`tblmodules` ON (`tblentitlements`.`tblmodules_id` = `tblmodules`.`ID`) "
            ' The site ID is inserted unquoted, as the value returned by MakeZeroIfNull.
            SQL &= " WHERE (`tblentitlements`.`tblsites_id` = " & MakeZeroIfNull(Me.lblSiteID.Text) & ") "
            SQL &= " ORDER BY `tblmodules`.`ModuleName` ASC; "

            DataSet = modREST.RESTBigGet(SQL)

            If DataSet.Rows.Count > 0 Then
                For i = 0 To DataSet.Rows.Count - 1
                    ' create the item
                    Dim lvItem As New ListViewItem()

                    ' The item text holds the entitlement ID, which cmdEdit_Click and
                    ' cmdDelete_Click use as the record key.
                    lvItem.Text = DataSet.Rows(i)("id").ToString()
                    lvItem.SubItems.Add(DataSet.Rows(i)("tblmodules_id").ToString())
                    lvItem.SubItems.Add(DataSet.Rows(i)("ModuleName").ToString())
                    lvItem.SubItems.Add(DataSet.Rows(i)("Expiry").ToString())
                    ' An Active value of 1 shows "True" and any other number shows "False".
                    lvItem.SubItems.Add(IIf(DataSet.Rows(i)("Active").ToString() = 1, "True", "False"))

                    Me.lstEntitlements.Items.Add(lvItem)
                Next
                LoadTheList = True
            End If
            LoadTheList = True
        Catch ex As Exception
            modError.WriteToErrorLog(msModuleName, "LoadTheRecord", ex.Message, Erl)
        Finally
            DataSet.Dispose()
            DataSet = Nothing
        End Try
    End Function


    Private Sub frmAdministrationServerEditSite_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Try
            ' An entitlement ID of 0 is passed with the site ID. The list reloads only when the
            ' entitlement form returns True.
            If frmAdministrationServerEditEntitlement.LoadTheForm(0, Me.lblSiteID.Text, Me) = True Then
                LoadTheList()
            End If
        Catch ex As Exception
            modError.WriteToErrorLog(msModuleName, "cmdAdd_Click", ex.Message, Erl)
        End Try
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        Try
            ' Only the first selected item is used.
            If Me.lstEntitlements.SelectedItems.Count > 0 Then
                If frmAdministrationServerEditEntitlement.LoadTheForm(modValidation.MakeZeroIfNull(Me.lstEntitlements.SelectedItems(0).Text), Me.lblSiteID.Text, Me) = True Then
                    LoadTheList()
                End If
            End If
        Catch ex As Exception
            modError.WriteToErrorLog(msModuleName, "cmdEdit_Click", ex.Message, Erl)
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Try/Catch, so an error from the delete or the reload is not logged here.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        If Me.lstEntitlements.SelectedItems.Count > 0 Then
            If modProgram.ConfirmDelete() = True Then
                modDatabases.DeleteMyRowViewWebService("`garneren`.`tblentitlements`", modValidation.MakeZeroIfNull(Me.lstEntitlements.SelectedItems(0).Text))
                ' Reloads after a confirmed delete without checking the delete's outcome.
                LoadTheList()
            End If
        End If
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click

    End Sub

    Private Sub AddToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddToolStripMenuItem.Click
        ' The menu and double-click handlers reuse the button handlers with Nothing arguments,
        ' which works because those handlers never read sender or e.
        cmdAdd_Click(Nothing, Nothing)
    End Sub

    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.Click
        cmdEdit_Click(Nothing, Nothing)
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        cmdDelete_Click(Nothing, Nothing)
    End Sub

    Private Sub lstEntitlements_DoubleClick(sender As Object, e As EventArgs) Handles lstEntitlements.DoubleClick
        cmdEdit_Click(Nothing, Nothing)
    End Sub

    Private Sub lstEntitlements_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstEntitlements.SelectedIndexChanged

    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            If SaveTheForm() = True Then
                mbOK = True
                ' Closes only on a successful save, so a failed save leaves the form open.
                Me.Close()
            End If
        Catch ex As Exception
            modError.WriteToErrorLog(msModuleName, "cmdSave_Click", ex.Message, Erl)
        End Try
    End Sub

    Private Function SaveTheForm() As Boolean
        SaveTheForm = False
        Try
            ' Only UniqueID and AllowUpdate are written. Edits to the computer name, IP addresses,
            ' site name and user name are not saved.
            Dim UpdateFields As New NameValueCollection
            UpdateFields.Add("UniqueID", Me.txtUniqueID.Text)
            UpdateFields.Add("AllowUpdate", IIf(Me.chkAllowUpdates.Checked = True, 1, 0))

            Dim ReturnCode As String = modREST.RESTUpdate("`garneren`.`tblsites`", MakeZeroIfNull(Me.lblSiteID.Text), UpdateFields)
            ' A return of "1" counts as success. Any other number returns False, and non-numeric
            ' text throws and is logged.
            If ReturnCode = 1 Then
                SaveTheForm = True
            End If
        Catch ex As Exception
            modError.WriteToErrorLog(msModuleName, "SaveTheForm", ex.Message, Erl)
        End Try
    End Function

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Closes without setting mbOK, so LoadTheForm returns False.
        Me.Close()
    End Sub
End Class
