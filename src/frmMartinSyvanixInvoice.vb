' Lists invoice headers for the company picked in the combo and the chosen date window, loaded
' from an OLE DB database into a details ListView, and lets the user fetch new invoices, open one
' for editing, export selected ones to a text file, set or clear their exported flag, or delete
' them. The Load handler builds the columns, connects, fills the company combo and selects its
' first entry. LoadTheList first rebuilds the cached company record from the combo. It then
' queries the headers together with a summed total of their detail amounts, and ColorMyList
' highlights rows whose two totals disagree. The date fields and the company record are form-level
' state read by the query, the fetch and the export, and every action that changes data ends by
' calling LoadTheList again.
Option Explicit On
Public Class frmMartinSyvanixInvoice
    Private msModuleName As String = "frmMartinSyvanixInvoice"
    ''' <summary>
    ''' The default window runs from 15 days before the form object is created up to that moment,
    ''' time of day included, so the first load covers roughly the last two weeks.
    ''' </summary>
    Private dFrom As Date = DateAdd(DateInterval.Day, -15, Now)
    Private dTo As Date = Now
    ''' <summary>
    ''' Cached company record, rebuilt from the combo selection by CompanyChanged; its
    ''' chart-of-accounts setting is passed to the fetch, so it must match the current selection
    ''' before a fetch starts.
    ''' </summary>
    Private moMyCompany As New Company_Struc
    Public Sub TranslateThisForm()
        ' Applies translated captions to each labelled control and to the form itself, then
        ' rebuilds the overwrite choices so their text follows the current language; any failure
        ' is only logged.
        Try
            TranslateMyControl(Me.Label_Company, Me)
            TranslateMyControl(Me.Label_From, Me)
            TranslateMyControl(Me.Label_To, Me)
            TranslateMyControl(Me.cmdRefresh, Me)
            TranslateMyControl(Me.cmdFetchFromClearView, Me)
            TranslateMyControl(Me.cmdInfo, Me)
            TranslateMyControl(Me.RightClickList, Me)
            TranslateMyControl(Me.StatusStrip1, Me)
            TranslateMyControl(Me.ListView1, Me)
            TranslateMyControl(Me.Label_ListCount, Me)
            TranslateMyControl(Me, Me)
            ' So the the overwrite combo follow Language change.
            SetupOverwriteCombo(cboOverwrite)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TranslateThisForm", ex.Message, Erl)
        End Try
    End Sub
    ''' <summary>
    ''' Column order is a contract: LoadTheList adds subitems in this order, and ColorMyList reads
    ''' index 7 (invoice total) and index 10 (detail sum). Zero-width columns keep the IDs and the
    ''' sum hidden but readable, and each Tag holds the matching database field name.
    ''' </summary>
    Private Sub SetList()
        Try
            With ListView1
                .Items.Clear()
                .Columns.Clear()
                .FullRowSelect = True
                .View = View.Details
                ' The first column is the item Text, so the record ID lives there and every action
                ' reads it back from oItem.Text.
                .Columns.Add("ID", 0).Tag = "ID"
                .Columns.Add("tblCompanies_ID", 0).Tag = "tblCompanies_ID"
                .Columns.Add("RowID", 60).Tag = "RowID"
                .Columns.Add("Invoice Number", 100, HorizontalAlignment.Center).Tag = "InvoiceNumber"
                .Columns.Add("Invoice Date", 100, HorizontalAlignment.Center).Tag = "InvoiceDate"
                .Columns.Add("Invoice Date Text", 130, HorizontalAlignment.Center).Tag = "InvoiceDateText"
                .Columns.Add("Status", 100, HorizontalAlignment.Center).Tag = "Status"
                .Columns.Add("Invoice Total", 100, HorizontalAlignment.Center).Tag = "InvoiceTotal"
                .Columns.Add("Exported", 60).Tag = "Exported"
                .Columns.Add("Export Date", 120).Tag = "Export_Date"
                .Columns.Add("SubSum", 0).Tag = "SubSum"
            End With
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SetList", ex.Message, Erl)
        End Try

    End Sub
    Private Function LoadTheList() As Boolean
        Dim bReturn As Boolean = False
        Dim sSQL As String
        Dim cmd As New OleDb.OleDbCommand
        Dim cRead As OleDb.OleDbDataReader

        Me.Cursor = Cursors.WaitCursor

        Try
            ' Verify if some change was made to the control about the company 
            CompanyChanged(False)

            Dim oItem As ListViewItem
            ListView1.Items.Clear()

            sSQL = ""
            sSQL &= " SELECT *  "
            ' A correlated subquery adds up the Amount of every detail row belonging to each
            ' header; a header with no detail rows gets Null here.
            sSQL &= "    , (SELECT Sum([tblSyvanixInvoicesDetails]![Amount]) AS Expr1 FROM tblSyvanixInvoicesDetails WHERE (((tblSyvanixInvoicesDetails.tblSyvanixInvoices_ID)=[tblSyvanixInvoices]![ID]))) as SubSum "
            sSQL &= " FROM tblSyvanixInvoices "
            sSQL &= " WHERE (tblCompanies_ID = ?) "
            ' The start bound is compared against the date at midnight, while the end bound keeps
            ' its time, so with the default dTo = Now rows are included up to the current second.
            sSQL &= " AND (InvoiceDate >= #" & Format(dFrom, "yyyy-MM-dd") & "# ) "
            sSQL &= " AND (InvoiceDate <= #" & Format(dTo, "yyyy-MM-dd HH:mm:ss") & "# ) "
            sSQL &= " ORDER BY InvoiceDate "

            cmd = New OleDb.OleDbCommand(sSQL, db)
            ' OLE DB binds parameters by position, so this value fills the single ? in the WHERE
            ' clause; the name given here is not matched.
            cmd.Parameters.AddWithValue("@tblCompanies_ID", cboCompany.SelectedItem.value)
            cRead = cmd.ExecuteReader
            If cRead.HasRows Then
                Do While cRead.Read
                    oItem = New ListViewItem
                    oItem.Text = cRead("ID").ToString

                    For c As Integer = 1 To ListView1.Columns.Count - 1
                        ' Exported rows are light green; ColorMyList runs afterwards and paints
                        ' mismatched rows yellow, so yellow wins when both apply.
                        If cRead("Exported") Then
                            oItem.BackColor = Color.LightGreen
                        Else
                            oItem.BackColor = SystemColors.Window
                        End If
                        oItem.SubItems.Add(DatabaseToForm(cRead("tblCompanies_ID").ToString, DataTypeToReturn.String_e))
                        oItem.SubItems.Add(DatabaseToForm(cRead("RowID").ToString, DataTypeToReturn.String_e))
                        oItem.SubItems.Add(DatabaseToForm(cRead("InvoiceNumber").ToString, DataTypeToReturn.String_e))
                        ' The date is re-parsed from its text with the current culture and shown
                        ' as yyyy-MM-dd, matching the format of the date labels.
                        oItem.SubItems.Add(Format(CDate(cRead("InvoiceDate").ToString), "yyyy-MM-dd"))
                        oItem.SubItems.Add(DatabaseToForm(cRead("InvoiceDateText").ToString, DataTypeToReturn.String_e))
                        oItem.SubItems.Add(DatabaseToForm(cRead("Status").ToString, DataTypeToReturn.String_e))
                        ' The total is shown with two decimals and digit grouping turned on, so
                        ' 1234.5 displays as 1,234.50 under a culture that uses commas.
                        oItem.SubItems.Add(FormatNumber(MakeZeroIfNull(cRead("InvoiceTotal").ToString, ""), 2, , , True))
                        oItem.SubItems.Add(DatabaseToForm(cRead("Exported").ToString, DataTypeToReturn.String_e))
                        oItem.SubItems.Add(DatabaseToForm(cRead("Export_Date").ToString, DataTypeToReturn.String_e))
                        oItem.SubItems.Add(DatabaseToForm(cRead("SubSum").ToString, DataTypeToReturn.String_e))
                    Next c
                    ListView1.Items.Add(oItem)
                Loop
            End If

            ' Color the invoice that have problem
            ColorMyList()
            ' The count label always reflects the rows actually added, zero when the query
            ' returned nothing.
            lblListCount.Text = ListView1.Items.Count
        Catch ex As Exception
            Dim i As Integer
            WriteToErrorLog(msModuleName, "LoadTheList", ex.Message, i)
        Finally
            ' The Finally block restores the cursor and releases the reader and command even when
            ' the query or a conversion throws.
            Me.Cursor = Cursors.Default
            If cRead IsNot Nothing Then cRead.Close()
            cRead = Nothing
            cmd.Dispose()
            cmd = Nothing
        End Try
        Return bReturn
    End Function
    ''' <summary>
    ''' Compares each row's displayed invoice total with its detail sum and paints the row yellow
    ''' when WithinTolerence rejects the pair; for example, a total of 100.00 against a detail sum
    ''' of 90 turns yellow unless a gap of 10 is accepted.
    ''' </summary>
    Private Sub ColorMyList()
        ' color the ines with problem 
        Try
            For Each r As ListViewItem In ListView1.Items
                Dim dTotal As Double = MakeZeroIfNull(r.SubItems(7).Text, "")
                Dim dSubSum As Double = MakeZeroIfNull(r.SubItems(10).Text, "")
                If WithinTolerence(dTotal, dSubSum) Then
                Else
                    r.BackColor = System.Drawing.Color.Yellow

                End If
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ColorMyList", ex.Message, Erl)

        End Try

    End Sub

    ''' <summary>
    ''' Saves the window position so the next LoadFormPosition call in the Load handler can restore
    ''' it.
    ''' </summary>
    Private Sub frmMartinSyvanixInvoice_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormPosition(Me)
    End Sub
    Private Sub frmMartinSyvanixInvoice_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try
            WriteToLog(msModuleName & "\frmMartinSyvanixInvoice_Load", True)

            ' A fixed top-left start is used first, then LoadFormPosition may replace it with the
            ' saved position.
            Me.Left = 10
            Me.Top = 10

            LoadFormPosition(Me)

            SetList()

            lblFrom.Text = Format(dFrom, "yyyy-MM-dd")
            txtTo.Text = Format(dTo, "yyyy-MM-dd")

            If ConnectToDatabase(db, "") Then
                If PopulateCompanyComboBox(cboCompany) Then
                    ' Setting SelectedIndex does not raise DropDownClosed, so the handler is
                    ' called directly to load the first company's record and list.
                    cboCompany.SelectedIndex = 0
                    cboCompany_DropDownClosed(Nothing, Nothing)

                End If
            End If


            If LoadTheList() Then
            End If

            TranslateThisForm()

            ' Index 0 means overwrite existing rows (see the fetch handler); it is set after
            ' TranslateThisForm because that call rebuilds the combo's items.
            cboOverwrite.SelectedIndex = 0

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "frmMartinSyvanixInvoice_Load", ex.Message, Erl)

        End Try
    End Sub
    Private Sub cmdFrom_Click(sender As Object, e As EventArgs) Handles cmdFrom.Click
        PickDateRange(True)
    End Sub
    Private Sub cmdTo_Click(sender As Object, e As EventArgs) Handles cmdTo.Click
        PickDateRange(False)
    End Sub
    ''' <summary>
    ''' Opens the date picker, starting on the From or the To side, with both form dates; when it
    ''' returns True the labels are refreshed from the fields and the list is reloaded.
    ''' </summary>
    Private Sub PickDateRange(bFromStart As Boolean)

        Try
            Dim bMultipleSelected As Boolean
            bMultipleSelected = True

            If frmPickDate.LoadTheForm(dFrom, dTo, bFromStart, bMultipleSelected, Me) Then

                lblFrom.Text = Format(dFrom, "yyyy-MM-dd")
                ' An end before the start collapses the range to the start value, so the query
                ' never runs with an inverted window.
                If dTo < dFrom Then
                    dTo = dFrom
                End If

                txtTo.Text = Format(dTo, "yyyy-MM-dd")

                LoadTheList()
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdFrom_Click", ex.Message, Erl)
        End Try

    End Sub

    Private Sub cboCompany_DropDownClosed(sender As Object, e As EventArgs) Handles cboCompany.DropDownClosed
        CompanyChanged(True)
    End Sub
    ''' <summary>
    ''' Resetting the structure to Nothing clears every field left over from the previous company
    ''' before the new ID is set and GetMyCompany fills the rest; the list is reloaded only when
    ''' asked and when that lookup succeeds.
    ''' </summary>
    Private Sub CompanyChanged(bLoadTheList As Boolean)

        Try
10:         moMyCompany = Nothing
20:         moMyCompany.ID = MakeZeroIfNull(cboCompany.SelectedItem.value, "")
30:         If GetMyCompany(moMyCompany) Then
40:             If bLoadTheList Then
                    LoadTheList()
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "CompanyChanged", ex.Message, Erl)
        End Try
    End Sub
    Private Sub cmdFetchFromClearView_Click(sender As Object, e As EventArgs) Handles cmdFetchFromClearView.Click
        Try
            ' Stores the overwrite choice in a global before the navigator opens; index 0 means
            ' overwrite, any other index means keep existing rows.
            gbOverwriteExistingRows = cboOverwrite.SelectedIndex = 0
            Dim dt As New System.Data.DataTable("Companies")
            Dim ds As System.Data.DataSet
            Dim iCompany_ID As Long
            WriteToLog("Fetching Company ID", True)
            iCompany_ID = MakeZeroIfNull(cboCompany.SelectedItem.value, "")
            WriteToLog("Got Company ID: " & iCompany_ID, True)

            ' The companies table is wrapped in a DataSet and handed to the navigator together
            ' with the selected company ID, the date window and the company's tax check setting;
            ' the list is reloaded only when the navigator returns True.
            If CompaniesToDataTable(dt, 0) Then
                ds = New System.Data.DataSet
                ds.Tables.Add(dt)
                Me.Cursor = Cursors.WaitCursor
                WriteToLog("Opening Navigator", True)

                If frmClearViewNavigator.LoadTheForm(WhatToFetch_e.Syvanix, Me, ds, iCompany_ID, dFrom, dTo, False, moMyCompany.RelatingChartOfAccounts.SyvanixHST_Check, False) Then
                    LoadTheList()
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdFetchFromClearView_Click", ex.Message, Erl)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        LoadTheList()
    End Sub
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        ' Only the first selected row is opened; the list is reloaded when the details form
        ' returns True.
        If ListView1.SelectedItems.Count > 0 Then
            Dim ID As Long
            ID = MakeZeroIfNull(ListView1.SelectedItems(0).Text, "")

            If frmMartinSyvanixInvoiceDetails.LoadTheForm(ID, Me) Then
                LoadTheList()
            End If

        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged


    End Sub
    Private Sub ExportSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportSelectedToolStripMenuItem.Click
        ExportMyLine(False)
    End Sub
    ''' <summary>
    ''' For each selected row, loads the invoice by ID and, if it was already exported, asks in
    ''' English or French whether to export it again. It then builds the export text, writes it to
    ''' the company's export folder, sets the exported flag and, on request, opens the file in
    ''' Notepad. The list is reloaded once after the loop.
    ''' </summary>
    Private Sub ExportMyLine(Optional WithPreview As Boolean = False)
        Try
            If ListView1.SelectedItems.Count > 0 Then
                For Each oItem As ListViewItem In ListView1.SelectedItems
                    Dim mySyvanix As SyvanixInvoice_struc
                    mySyvanix = Nothing
                    mySyvanix.ID = MakeZeroIfNull(oItem.Text, "")
                    If GetMySyvanixInvoice(mySyvanix) Then ' load my syvanix
                        Dim bContinue As Boolean = False
                        If mySyvanix.Exported Then
                            Dim i As Integer
                            Dim sMssg As String
                            sMssg = IIf(gsLangage = "English", "The record for the ", "Le record pour le ") & Format(mySyvanix.InvoiceDate, "yyyy-MM-dd") & IIf(gsLangage = "English", " was already exported ", " était déjà exporté") & vbCrLf
                            sMssg &= IIf(gsLangage = "English", "on ", "le ") & Format(mySyvanix.Export_Date, "yyyy-MM-dd HH:mm:ss") & IIf(gsLangage = "English", ". Do you want to export it again?", ". Voulez-vous l'exporter à nouveau?") & vbCrLf
                            i = MsgBox(sMssg, MsgBoxStyle.YesNo)
                            If i = vbYes Then bContinue = True
                        Else
                            bContinue = True

                        End If
                        If bContinue Then
                            Dim Result As String = ""
                            Dim FileName As String
                            Dim sCompanyNumber As String
                            Dim sDay As String
                            FileName = ""
                            sCompanyNumber = Format(mySyvanix.RelatingCompany.Unique_Number, "00")
                            sDay = Format(mySyvanix.InvoiceDate, "dd")
                            ' The file name joins the two-digit company number, a literal 1 and
                            ' the two-digit invoice day; for company 3 and an invoice on day 7 it
                            ' gives GlImport.03107, so invoices of one company on the same day of
                            ' the month share a name.
                            FileName = "GlImport." & sCompanyNumber & "1" & sDay
                            If BuildSyvanixInvoiceToAcomba(mySyvanix, " Syvanix - " & mySyvanix.RelatingCompany.Reference_Number & " - " & mySyvanix.InvoiceNumber, Result) Then
                                If TextToFile(Result, mySyvanix.RelatingCompany.Path_Export & "\" & FileName, True) Then
                                    ' The flag is set only after the file was written, so a failed
                                    ' write leaves the invoice unexported.
                                    If UpdateExportedFlag(MakeZeroIfNull(oItem.Text, ""), True, "tblSyvanixInvoices") Then
                                        '' The flag was put so allow the file to be used 
                                    End If
                                    If WithPreview Then
                                        ' Shell is called without waiting, so the export loop
                                        ' continues while Notepad stays open.
                                        Shell("notepad " & mySyvanix.RelatingCompany.Path_Export & "\" & FileName, AppWinStyle.NormalFocus, False, -1)
                                    End If
                                End If

                            End If
                        End If
                    End If
                Next
                LoadTheList()
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ExportSelectedToolStripMenuItem_Click", ex.Message, Erl)
        End Try

    End Sub
    Private Sub ExportSelectedWithPreviewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportSelectedWithPreviewToolStripMenuItem.Click
        ExportMyLine(True)
    End Sub
    Private Sub MarkAsExportedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkAsExportedToolStripMenuItem.Click
        MarkAsExportedOrNot(True)
    End Sub
    ''' <summary>
    ''' Sets or clears the exported flag of every selected row by its ID, ignoring each update's
    ''' result, then reloads the list once.
    ''' </summary>
    Private Sub MarkAsExportedOrNot(MarkAsExported As Boolean)
        Try
            If ListView1.SelectedItems.Count > 0 Then
                For Each oItem As ListViewItem In ListView1.SelectedItems
                    If UpdateExportedFlag(MakeZeroIfNull(oItem.Text, ""), MarkAsExported, "tblSyvanixInvoices") Then
                    End If
                Next
                LoadTheList()
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "MarkAsExportedOrNot", ex.Message, Erl)
        End Try

    End Sub
    Private Sub MarkAsNotExportedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkAsNotExportedToolStripMenuItem.Click
        MarkAsExportedOrNot(False)
    End Sub
    Private Sub DeleteSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSelectedToolStripMenuItem.Click
        Try
            ' Deletion happens only after confirmation and stops at the first failed row without
            ' reloading, so rows deleted before it stay visible until the next refresh.
            If ConfirmDeletion("") Then
                If ListView1.SelectedItems.Count > 0 Then
                    For Each oItem As ListViewItem In ListView1.SelectedItems
                        If DeleteMyRow("tblSyvanixInvoices", MakeZeroIfNull(oItem.Text, ""), "ID") Then
                        Else
                            MsgBox("Something Went Wrong")
                            Exit Sub
                        End If
                    Next
                    LoadTheList()
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DeleteSelectedToolStripMenuItem_Click", ex.Message, Erl)
        End Try
    End Sub
    Private Sub Label_Company_Click(sender As Object, e As EventArgs) Handles Label_Company.Click


    End Sub

    Private Sub cboCompany_Click(sender As Object, e As EventArgs) Handles cboCompany.Click

    End Sub
End Class
