' A modal dialog that edits one entitlement row, which ties a site to a module with an expiry date
' and an active flag. LoadTheForm fills the module list, puts the record and site IDs into labels,
' loads any existing row and then shows the form. It returns True only after cmdSave has validated
' and saved. Errors in these routines are logged, not raised, so callers see them as a False
' result.
Imports System.Collections.Specialized

Public Class frmAdministrationServerEditEntitlement
    Dim msModuleName As String = "frmAdministrationServerEditModule"
    ''' <summary>
    ''' Reset at the start of LoadTheForm, set only after a successful save, and read once
    ''' ShowDialog returns.
    ''' </summary>
    Dim mbOK As Boolean

    Private Function ValidateControls() As Boolean
        Dim bReturn As Boolean = False
        Try
            Dim iResponse As Integer = 0
            ' An index of -1 means no module is chosen, so both controls turn pink. Otherwise the
            ' default colours come back, which clears an earlier highlight.
            If cboModule.SelectedIndex = -1 Then
                iResponse += 1
                lblModule.BackColor = Color.LightPink
                cboModule.BackColor = Color.LightPink
            Else
                lblModule.BackColor = SystemColors.ButtonFace
                cboModule.BackColor = SystemColors.Window
            End If
            ' Each failed check adds one to iResponse, so the form is valid only when the count is
            ' zero.
            bReturn = iResponse = 0
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ValidateControls", ex.Message, Erl())
        End Try
        Return bReturn
    End Function

    Private Sub frmAdministrationServerEditModule_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The form disposes itself on close, so each LoadTheForm call needs a new instance.
        Me.Dispose()
    End Sub

    Private Sub frmAdministrationServerEditModule_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Public Function LoadTheForm(ByRef ID As String, ByRef SiteID As String, ByRef CallingForm As Form) As Boolean
        Dim bReturn As Boolean = False
        Try
            mbOK = False
            PopulateComboBox(cboModule, "`garneren`.`tblmodules`", "id", "ModuleName", "")
            lblID.Text = ID
            lblSiteID.Text = SiteID
            ' The result is ignored. If no row matches, for example with ID "0", the controls keep
            ' their defaults.
            If LoadMyRecord() Then
            End If
            ' This call blocks until the form closes.
            Me.ShowDialog(CallingForm)
            If mbOK Then bReturn = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheForm", ex.Message, Erl())
        End Try
        Return bReturn
    End Function

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            If ValidateControls() Then
                If SaveMyRecord() Then
                    mbOK = True
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdSave_Click", ex.Message, Erl())
        End Try
    End Sub

    Private Function LoadMyRecord() As Boolean
        Dim bReturn As Boolean = False
        Dim myData As New DataTable
        Try
            Dim sSQL As String = ""
            sSQL += " Select * "
            sSQL += " from `garneren`.`tblentitlements` "
            ' Backslashes and single quotes are doubled so the ID stays inside the quoted literal,
            ' so O'x becomes O''x.
            sSQL += " where id = '" & lblID.Text.Replace("\", "\\").Replace("'", "''") & "' "
            sSQL += "  "
            myData = RESTBigGet(sSQL)
            If myData.Rows.Count() > 0 Then
                ' If several rows match, the last one fills the controls.
                For i = 0 To myData.Rows.Count() - 1
                    lblSiteID.Text = myData.Rows(i).Item("tblsites_id").ToString()
                    SelectComboBoxItemByValue(cboModule, myData.Rows(i).Item("tblmodules_id").ToString())
                    dpExpiry.Value = CDate(myData.Rows(i).Item("Expiry").ToString())
                    chkActive.Checked = CBool(myData.Rows(i).Item("Active").ToString())
                Next
            End If
            bReturn = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadMyRecord", ex.Message, Erl())
        Finally
            myData.Dispose()
            myData = Nothing
        End Try
        Return bReturn
    End Function

    Private Function SaveMyRecord() As Boolean
        Dim bReturn As Boolean = False
        Try
            Dim lReturn As Long = 0
            Dim col As New NameValueCollection
            col.Add("tblsites_id", lblSiteID.Text)
            ' ValidateControls has already ensured an item is selected, so SelectedItem is not
            ' Nothing here.
            col.Add("tblmodules_id", cboModule.SelectedItem.value)
            col.Add("Expiry", (Format(dpExpiry.Value, "yyyy-MM-dd")))
            col.Add("Active", CStr(IIf(chkActive.Checked, 1, 0)))
            ' An ID of 0 means a new row. A non-numeric ID makes CDbl throw, which is logged and
            ' gives False.
            If CDbl(lblID.Text) = 0 Then
                lReturn = RESTInsert("`garneren`.`tblentitlements`", col)
                If lReturn > 0 Then
                    bReturn = True
                End If
            Else
                ' The update counts as successful only when the returned value, after
                ' MakeZeroIfNull, equals 1.
                bReturn = (MakeZeroIfNull(RESTUpdate("`garneren`.`tblentitlements`", lblID.Text, col), "") = 1)
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SaveMyRecord", ex.Message, Erl())
        End Try
        Return bReturn
    End Function
End Class
