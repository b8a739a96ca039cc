''' <summary>
''' Shows every site from the server in a list view, with its entitlement count and the expiry
''' values for modules 1 and 2, and lets the user refresh, edit, delete or switch the AllowUpdate
''' flag of selected sites. LoadTheList sends a query through RESTBigGet and turns each returned row
''' into a ListViewItem whose text is the site ID. Edit, delete and update actions all read that ID
''' from the selected items and call LoadTheList again after a successful change. Menu items and the
''' double-click route to the button handlers, passing Nothing because those handlers never use
''' their arguments.
''' </summary>
Public Class frmAdministrationServer
    ''' <summary>
    ''' Passed to WriteToErrorLog in each Catch so that logged errors name this form.
    ''' </summary>
    Private msModuleName As String = "frmAdministrationServer"

    Private Sub frmAdministrationServer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        lstSites.Dispose()
        Dispose()
    End Sub

    Private Sub frmAdministrationServer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadTheList()
        ' Centring happens only when the form has no parent. For example, a 1920-wide working area
        ' and an 800-wide form give Left = (1920 - 800) / 2 = 560.
        If Parent Is Nothing Then
            Left = CInt((My.Computer.Screen.WorkingArea.Width - Width) / 2)
            Top = CInt((My.Computer.Screen.WorkingArea.Height - Height) / 2)
        End If
    End Sub


    ''' <summary>
    ''' Returns True when the query and the fill finish without an exception, even if no rows come
    ''' back. The list is cleared first, so a failure leaves it empty. The callers here ignore the
    ''' result.
    ''' </summary>
    Private Function LoadTheList()
        Dim lbReturn As Boolean = False
        Dim loDT As New DataTable
        Try
            lstSites.Items.Clear()

            Dim lsSQL As String = ""
            lsSQL &= " SELECT `ID` AS `SiteID`, `SiteName`, `ComputerName`, `AllowUpdate` "
            ' These correlated subqueries refer back to the SiteID alias. MyCount counts all
            ' entitlements of the site, and each Expiry subquery gives NULL when the site has no
            ' entitlement for that module.
            lsSQL &= "         , (SELECT COUNT(`id`) FROM `garneren`.`tblentitlements` WHERE (`tblsites_id` = SiteID)) AS MyCount "
            lsSQL &= "         , (SELECT Expiry FROM `garneren`.`tblentitlements` WHERE (`tblsites_id` = SiteID AND `tblmodules_id` = 1 )) AS `MyAccounting` "
            lsSQL &= "         , (SELECT Expiry FROM `garneren`.`tblentitlements` WHERE (`tblsites_id` = SiteID AND `tblmodules_id` = 2 )) AS `MySyvanix` "
            lsSQL &= " FROM `garneren`.`tblsites` "
            lsSQL &= " ORDER BY `SiteName` ASC "

            loDT = RESTBigGet(lsSQL)
            If (loDT.Rows.Count > 0) Then
                For i As Integer = 0 To loDT.Rows.Count - 1
                    Dim lvItem As New ListViewItem
                    ' The site ID must stay in the item text, because edit, delete and
                    ' MarkAsAllowedOrNot read it from there.
                    lvItem.Text = loDT.Rows(i).Item("SiteID").ToString
                    lvItem.SubItems.Add(loDT.Rows(i).Item("SiteName").ToString)
                    lvItem.SubItems.Add(loDT.Rows(i).Item("ComputerName").ToString)
                    lvItem.SubItems.Add(loDT.Rows(i).Item("MyCount").ToString)
                    ' A value of 1 shows as "True", and any other value shows as "False".
                    lvItem.SubItems.Add(IIf(loDT.Rows(i).Item("AllowUpdate").ToString = 1, "True", "False"))
                    ' A NULL expiry comes back as DBNull, which shows as empty text.
                    lvItem.SubItems.Add(loDT.Rows(i).Item("MyAccounting").ToString)
                    lvItem.SubItems.Add(loDT.Rows(i).Item("MySyvanix").ToString)
                    lstSites.Items.Add(lvItem)
                Next
            End If

            lbReturn = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheList", ex.Message, Erl())
        Finally
            ' Disposal in Finally runs on both the success path and the error path.
            loDT.Dispose()
            loDT = Nothing
        End Try

        Return (lbReturn)
    End Function


    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        LoadTheList()
    End Sub

    Private Sub EditSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditSelectedToolStripMenuItem.Click
        cmdEdit_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        Try
            If (lstSites.SelectedItems.Count > 0) Then
                ' Only the first selected site is edited. The list reloads only when LoadTheForm
                ' returns True.
                If (frmAdministrationServerEditSite.LoadTheForm(MakeZeroIfNull(lstSites.SelectedItems(0).Text, ""), Me)) Then
                    LoadTheList()
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdEdit_Click", ex.Message, Erl())
        End Try
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        If (lstSites.SelectedItems.Count > 0) Then
            ' Nothing is deleted unless ConfirmDelete returns True.
            If (ConfirmDelete("")) Then
                ' Only the first selected site is deleted, even when several are selected. The list
                ' is reloaded once the server has deleted it.
                If DeleteMyRowViewWebService("`garneren`.`tblsites`", MakeZeroIfNull(lstSites.SelectedItems(0).Text, "")) Then
                    LoadTheList()
                End If
            End If
        End If
    End Sub

    Private Sub RefreshTheListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefreshTheListToolStripMenuItem.Click
        cmdRefresh_Click(Nothing, Nothing)
    End Sub

    Private Sub DeleteSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSelectedToolStripMenuItem.Click
        cmdDelete_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdAllowUpdate_Click(sender As Object, e As EventArgs) Handles cmdAllowUpdate.Click
        MarkAsAllowedOrNot(True)
    End Sub

    Private Sub AllowUpdateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllowUpdateToolStripMenuItem.Click
        MarkAsAllowedOrNot(True)
    End Sub

    ''' <summary>
    ''' Sends AllowUpdate as 1 or 0 for each selected site. Returns True if any single update
    ''' answered "1", even when others failed. In that case the list reloads once after the loop,
    ''' not once per site.
    ''' </summary>
    Private Function MarkAsAllowedOrNot(DoAllow As Boolean) As Boolean
        Dim lbReturn As Boolean = False
        Try
            ' The wait cursor is reset in Finally, even when an update throws.
            Cursor = Cursors.WaitCursor
            If (lstSites.SelectedItems.Count > 0) Then
                For Each lvItem As ListViewItem In lstSites.SelectedItems
                    Dim loPOST As New Specialized.NameValueCollection
                    loPOST.Add("AllowUpdate", IIf(DoAllow, 1, 0))

                    ' The site ID comes from the item text, and CLng turns it into the record key
                    ' for RESTUpdate.
                    Dim lsResult As String = RESTUpdate("`garneren`.`tblsites`", CLng(MakeZeroIfNull(lvItem.Text, "")), loPOST)
                    If (lsResult = 1) Then
                        lbReturn = True
                    End If
                Next
            End If

            If (lbReturn) Then
                LoadTheList()
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "MarkAsAllowedOrNot", ex.Message, Erl())
        Finally
            Cursor = Cursors.Default
        End Try

        Return (lbReturn)
    End Function

    Private Sub lstSites_DoubleClick(sender As Object, e As EventArgs) Handles lstSites.DoubleClick
        cmdEdit_Click(Nothing, Nothing)
    End Sub

    Private Sub DisallowUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisallowUpdatesToolStripMenuItem.Click
        MarkAsAllowedOrNot(False)
    End Sub

    Private Sub lstSites_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSites.SelectedIndexChanged

    End Sub

    Private Sub lstSites_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstSites.ColumnClick
        ' Sorting is left to SortMyListViewByColumn, using the clicked column index.
        SortMyListViewByColumn(lstSites, e.Column, False)
    End Sub

End Class
