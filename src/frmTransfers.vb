' Loads a list of transfers between stores into the raw-data grid, from either an Excel workbook
' or a saved HTML page. It then turns each row into journal lines on per-store tabs and exports
' each tab's grid to a journal file. cmdFile_Click drives the sequence: it clears the generated
' tabs, loads the source into dgTransfers, rebuilds the tabs and calls MakeTransfers.
' MakeTransfers runs three passes in order: a debit line on each sender's tab, then a matching
' credit line on that tab, then a credit-and-debit pair on each receiver's tab. Lines are written
' as four values: account, description, debit, credit.
Imports System.Data.OleDb
Imports System.IO

Public Class frmTransfers
    ''' <summary>
    ''' Module name passed to WriteToErrorLog, so logged errors carry this form's name.
    ''' </summary>
    Private msModuleName As String = "frmTransfers"
    ''' <summary>
    ''' Counter for Button1_Click. It only grows, so each added tab gets a new number.
    ''' </summary>
    Private miTabCount As Integer = 0
    Private Sub frmTransfers_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormPosition(Me)
    End Sub
    Private Sub frmTransfers_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            LoadFormPosition(Me)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "frmTransfers_Load", ex.Message, Erl)
        End Try
    End Sub
    ''' <summary>
    ''' Always clears dgTransfers' columns. With ClearColumns False it then adds the four journal
    ''' columns. cmdFile_Click passes True, so the data source bound next by LoadSheetForTransfers
    ''' supplies the columns.
    ''' </summary>
    Private Function AddColumnsToDataGridView(Optional ClearColumns As Boolean = False)
        Dim Result As Boolean = False
        Try
            'clear them
            dgTransfers.Columns.Clear()
            If ClearColumns = True Then
            Else
                dgTransfers.Columns.Add("AccountNumber", "AccountNumber")
                dgTransfers.Columns.Add("Description", "Description")
                dgTransfers.Columns.Add("Debit", "Debit")
                dgTransfers.Columns.Add("Credit", "Credit")
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SetDataGridViews", ex.Message, Erl)
        Finally
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Fills dgTransfers from the file in txtFile, choosing the reader by the radio buttons. The
    ''' Excel path goes through the ACE OLE DB provider and the web path through WebFileToDataTable.
    ''' Any failure is logged and leaves the grid without a new source.
    ''' </summary>
    Private Sub LoadSheetForTransfers()
        Dim MyOleDbConnection As New OleDbConnection
        Dim MyOleDbDataAdapter As New OleDbDataAdapter
        Dim MyDataTable As New DataTable
        Try
            If rbExcelFile.Checked = True Then 'from excel file
                Dim MyConnectionStringBuilder As New OleDbConnectionStringBuilder
                MyConnectionStringBuilder.Provider = "Microsoft.ACE.OLEDB.12.0"
                MyConnectionStringBuilder.DataSource = txtFile.Text
                MyConnectionStringBuilder.Item("Extended Properties") = "Excel 12.0 Xml;HDR=YES;"
                MyOleDbConnection = New OleDbConnection(MyConnectionStringBuilder.ConnectionString)
                MyOleDbConnection.Open()
                ' The restrictions array keeps only entries whose type is TABLE. Column 2 of each
                ' schema row holds the table name used in the query below.
                Dim dt As DataTable = MyOleDbConnection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
                For r As Integer = 0 To dt.Rows.Count - 1
                Next
                MyDataTable = New DataTable
                ' Only the workbook's first sheet is read (the schema lists them by name). HDR=YES
                ' takes column names from the sheet's first row. A workbook with no tables throws
                ' here, and the error is logged.
                MyOleDbDataAdapter = New OleDbDataAdapter("select * from [" & dt.Rows(FirstSheetRow(txtFile.Text, dt))(2) & "]", MyOleDbConnection)
                MyOleDbDataAdapter.Fill(MyDataTable)
            Else 'from web file
                If WebFileToDataTable(MyDataTable) = True Then 'convert web data to DataTable
                End If
            End If
            ' Rows are grouped by sender, then by receiver. A table lacking either column makes
            ' this assignment throw, so the grid is not bound and the error is logged. The empty
            ' table left when a web file is rejected is one such table.
            MyDataTable.DefaultView.Sort = "Send Store, Receive Store"
            dgTransfers.DataSource = MyDataTable
            dgTransfers.AutoResizeColumns()
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdLoad_Click", ex.Message, Erl)
        Finally
            If MyOleDbConnection Is Nothing Then
            Else
                MyOleDbConnection.Close()
                MyOleDbConnection.Dispose()
                MyOleDbConnection = Nothing
            End If
            If MyOleDbDataAdapter Is Nothing Then
            Else
                MyOleDbDataAdapter.Dispose()
                MyOleDbDataAdapter = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds MyDataTable from the HTML file in txtFile by letting WebBrowser1 parse it. Returns
    ''' False for a blank path, a missing file or an error. Returns True once the file was read,
    ''' even when the layout is rejected and the table stays empty with no columns.
    ''' </summary>
    Private Function WebFileToDataTable(ByRef MyDataTable As System.Data.DataTable) As Boolean
        Dim Result As Boolean = False
        Try
            MyDataTable = New DataTable
            If txtFile.Text.Trim <> "" Then
                If System.IO.File.Exists(txtFile.Text) = True Then
                    Dim sText As String = File.ReadAllText(txtFile.Text)
                    ' Navigating to a blank page and pumping messages, until its body is there or
                    ' giSecondsToWaitForWebPage have passed, makes Document available before its
                    ' body is replaced.
                    WebBrowser1.Navigate("about:blank")
                    Dim dStartTime As Date = Now
                    Do
                        My.Application.DoEvents()
                    Loop Until (WebBrowser1.Document IsNot Nothing AndAlso WebBrowser1.Document.Body IsNot Nothing) OrElse DateDiff(DateInterval.Second, dStartTime, Now) > giSecondsToWaitForWebPage
                    ' If the wait timed out with no body, this line throws and the error is
                    ' logged.
                    WebBrowser1.Document.Body.InnerHtml = sText
                    Wait(3)
                    ' The first tr is the header. It must have exactly 8 cells and at least one
                    ' data row must follow, or nothing is copied. A page without any tr makes the
                    ' index (0) throw, which is logged and returns False.
                    Dim iRows As Integer = WebBrowser1.Document.Body.GetElementsByTagName("tr").Count
                    Dim iColumns As Integer = WebBrowser1.Document.Body.GetElementsByTagName("tr")(0).Children.Count
                    If iColumns = 8 And iRows > 1 Then
                        'valid data
                        For c As Integer = 0 To iColumns - 1
                            ' Header cells give the column names. Data cells below use InnerText
                            ' and are filled by position.
                            MyDataTable.Columns.Add(WebBrowser1.Document.Body.GetElementsByTagName("tr")(0).Children(c).OuterText)
                        Next
                        For r As Integer = 1 To WebBrowser1.Document.Body.GetElementsByTagName("tr").Count - 1
                            Dim MyNewRow As DataRow = MyDataTable.NewRow
                            For i As Integer = 0 To iColumns - 1
                                MyNewRow(i) = WebBrowser1.Document.Body.GetElementsByTagName("tr")(r).Children(i).InnerText
                            Next
                            MyDataTable.Rows.Add(MyNewRow)
                        Next
                    End If
                    Result = True
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "WebFileToDataTable", ex.Message, Erl)
        Finally
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Reloads everything from a chosen file. Tabs are removed before the dialog opens, and the
    ''' tabs and transfers are rebuilt even when no file is picked. Cancelling therefore regenerates
    ''' them from whatever dgTransfers still holds.
    ''' </summary>
    Private Sub cmdFile_Click(sender As Object, e As EventArgs) Handles cmdFile.Click
        Try
            'remove all tag pages except the raw data tag page
            If TabControl1.TabPages.Count > 1 Then
                ' Walking backward keeps the unvisited indices valid as pages are removed. Index 0
                ' is never removed, and any page named RawData is kept wherever it sits.
                For Z As Integer = TabControl1.TabPages.Count - 1 To 1 Step -1
                    If TabControl1.TabPages(Z).Name <> "RawData" Then
                        TabControl1.TabPages.Remove(TabControl1.TabPages(Z))
                    End If
                Next
            End If
            Cursor = Cursors.WaitCursor
            ' The filter matches Excel extensions by default and htm/html files for the web
            ' option.
            Dim sFileFilter As String = "*.xl*"
            If rbWebFile.Checked = True Then
                sFileFilter = "*.htm*"
            End If
            If BrowseMeAFile(OpenFileDialog1, txtFile.Text, sFileFilter, "") = True Then
                AddColumnsToDataGridView(True)
                LoadSheetForTransfers()
            End If
            ' The tabs must exist before MakeTransfers runs, because it finds each sender's grid
            ' by tab text.
            AddMyRestaurantTabs(TabControl1)
            MakeTransfers()
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdPayrollFile_Click", ex.Message, Erl)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Builds the journal lines in three passes over the tabs, each pass finishing before the next
    ''' starts. A failed transfer shows a message and stops the first pass, but the two credit
    ''' passes still run on the lines already added.
    ''' </summary>
    Private Sub MakeTransfers()
        Dim iErrorLine As Int32 = 0
        Try
            Dim MyTargetGrid As DataGridView = Nothing
            'Create the trasfers into each respective exit from the source line
            For Each MySourceRow As DataGridViewRow In dgTransfers.Rows
                ' Column 4 holds the sender name, column 5 the receiver name and column 7 the
                ' amount, as read by TransferToDataGridView.
                If MySourceRow.Cells(4).Value IsNot Nothing Then
                    'dont use blank lines like line 1
                    Dim sSenderName As String = MySourceRow.Cells(4).Value.ToString
                    ' Each restaurant tab's first control must be its grid. If no tab text
                    ' matches, the sender is none of the companies and the row is skipped, as a
                    ' receiver with no account number is.
                    MyTargetGrid = Nothing
                    For Each MyTabPage As TabPage In TabControl1.TabPages
                        If MyTabPage.Text = sSenderName Then
                            MyTargetGrid = MyTabPage.Controls(0)
                        End If
                    Next
                    If MyTargetGrid Is Nothing OrElse TransferToDataGridView(MySourceRow, MyTargetGrid) = True Then
                    Else
                        MsgBox("Error Transfering")
                        Exit For
                    End If
                End If
            Next
            ' Each line present on a tab gets a credit of its amount to the account in
            ' txtTargetAcombaNumber, which offsets that tab's debits.
            For Each MyTabPage As TabPage In TabControl1.TabPages
                If MyTabPage.Name <> "RawData" Then
                    MyTargetGrid = MyTabPage.Controls(0)
                    AddFoodCreditsToMyGrid(MyTargetGrid, MyTabPage.Text)
                End If
            Next
            ' Only lines whose description contains "To: " produce postings here. The credit lines
            ' have empty descriptions and the added receiver lines start with "From: ", so neither
            ' is taken for a new transfer.
            For Each MyTabPage As TabPage In TabControl1.TabPages
                If MyTabPage.Name <> "RawData" Then
                    MyTargetGrid = MyTabPage.Controls(0)
                    AddTheCreditsToMyGrid(MyTargetGrid, MyTabPage.Text)
                End If
            Next
            Exit Sub
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdMakeTransfers_Click", ex.Message, iErrorLine)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Adds the row's amount as a debit on the sender's grid for the receiver's account, merging
    ''' with an existing line for that account. Returns True when done or when the receiver has no
    ''' account. A null amount or receiver cell throws, is logged and returns False, which stops
    ''' MakeTransfers.
    ''' </summary>
    Private Function TransferToDataGridView(ByRef SourceRow As DataGridViewRow, ByRef MyTargetGrid As DataGridView) As Boolean
        Dim Result As Boolean = False
        Try
            Dim dAmount As Double = MakeZeroIfNull(SourceRow.Cells(7).Value.ToString, "Amount")
            ' Two decimals with digit grouping: 1234.5 becomes 1,234.50 under a culture with comma
            ' grouping and a point decimal.
            Dim sAmount As String = FormatNumber(dAmount, 2, GroupDigits:=TriState.True)
            Dim sProductID As String = SourceRow.Cells(4).Value.ToString
            'find the row in the TargetRow
            Dim TargetRowName As String = SourceRow.Cells(5).Value.ToString
            Dim sNewAccountNumber As String = AccountNumberFromName(TargetRowName)
            If sNewAccountNumber = "" Then
                Result = True
                GoTo ExitMe
            Else 'valid account
                ' A single row is taken to be the grid's empty new-row, so the line is added
                ' without a search.
                If MyTargetGrid.Rows.Count = 1 Then ' nothing in grid so add new line
                    MyTargetGrid.Rows.Add(sNewAccountNumber, "To: " & TargetRowName, sAmount, "")
                Else
                    If MyRowExists(sNewAccountNumber, MyTargetGrid) = True Then
                        ' Every row carrying the account is updated to its own amount plus this
                        ' one. A cell reading back as 100 with a transfer of 25.5 becomes 125.50,
                        ' shown in parentheses if the sum is negative.
                        For Each MyRow As DataGridViewRow In MyTargetGrid.Rows
                            If MyRow.Cells(0).Value IsNot Nothing Then
                                If MyRow.Cells(0).Value.ToString = sNewAccountNumber Then
                                    Dim dMyRowAmount As Double = MakeZeroIfNull(MyRow.Cells(2).Value.ToString, "Amount")
                                    MyRow.Cells(2).Value = FormatNumber(dMyRowAmount + dAmount, 2, UseParensForNegativeNumbers:=TriState.True)
                                End If
                            End If
                        Next
                    Else
                        MyTargetGrid.Rows.Add(sNewAccountNumber, "To: " & TargetRowName, sAmount, "")
                    End If
                End If
            End If
            Result = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TransfersToDataGridView", ex.Message, Erl)
        Finally
        End Try
ExitMe:
        Return Result
    End Function
    ''' <summary>
    ''' Linear scan of column 0 for the account. Rows with an empty first cell are ignored.
    ''' </summary>
    Private Function MyRowExists(TargetAccountNumber As String, ByRef MyTargetGrid As DataGridView) As Boolean
        Dim Result As Boolean = False
        Try
            For Each MyRow As DataGridViewRow In MyTargetGrid.Rows
                If MyRow.Cells(0).Value IsNot Nothing Then
                    If MyRow.Cells(0).Value.ToString = TargetAccountNumber Then
                        Result = True
                    End If
                End If
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "MyRowExists", ex.Message, Erl)
        Finally
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' For each line with a non-null description, adds a credit row of the same amount to the
    ''' account in txtTargetAcombaNumber, with empty description and debit.
    ''' </summary>
    Private Function AddFoodCreditsToMyGrid(ByRef MyTargetGrid As DataGridView, ByVal sFromName As String) As Boolean
        Dim Result As Boolean = False
        Try
            ' The count is taken before the loop and the last row is left out. Only the lines
            ' present at the start are visited, not the ones added here.
            Dim iRowCount As Integer = MyTargetGrid.Rows.Count
            For c As Integer = 0 To iRowCount - 2
                If MyTargetGrid.Rows(c).Cells(1).Value IsNot Nothing Then
                    Dim sAccountNumber As String = MyTargetGrid.Rows(c).Cells(0).Value.ToString
                    Dim sDescription As String = MyTargetGrid.Rows(c).Cells(1).Value.ToString
                    Dim dAmount As Double = MakeZeroIfNull(MyTargetGrid.Rows(c).Cells(2).Value.ToString, "Amount")
                    Dim sAmount As String = (FormatNumber(dAmount, 2, GroupDigits:=TriState.True))
                    'THIS IS TO THE REST AURANT, A CREDIT OR INCOME
                    MyTargetGrid.Rows.Add(txtTargetAcombaNumber.Text, "", "", sAmount)
                End If
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "AddTheCreditsToMyGrid", ex.Message, Erl)
        Finally
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' For each "To: " line on sFromIdentifier's tab, posts the counterpart on the receiver's tab.
    ''' That is a credit to the sender's account described "From: " plus the sender, and a debit of
    ''' the same amount to the account in txtTargetAcombaNumber.
    ''' </summary>
    Private Function AddTheCreditsToMyGrid(ByRef MyTargetGrid As DataGridView, ByVal sFromIdentifier As String) As Boolean
        Dim Result As Boolean = False
        Try
            Dim iRowCount As Integer = MyTargetGrid.Rows.Count
            For c As Integer = 0 To iRowCount - 2
                If MyTargetGrid.Rows(c).Cells(1).Value IsNot Nothing Then
                    ' The sender's account is looked up by identifier, using the tab text.
                    Dim sAccountNumber As String = AcombaCompanyInfo(ColName_AcombaCompany.Identifier, sFromIdentifier, ColName_AcombaCompany.AccountNumber)
                    Dim sDescription As String = "From: " & sFromIdentifier
                    Dim sItem As String = MyTargetGrid.Rows(c).Cells(1).Value.ToString
                    Dim dAmount As Double = MakeZeroIfNull(MyTargetGrid.Rows(c).Cells(2).Value.ToString, "Amount")
                    Dim sAmount As String = (FormatNumber(dAmount, 2, GroupDigits:=TriState.True))
                    'THIS IS TO THE REST AURANT
                    If sItem.Contains("To: ") = True Then
                        ' The receiver's company name is the description with the "To: " prefix
                        ' removed. Its account locates the receiver's tab.
                        Dim sNewAcombaIdentifier As String = MyTargetGrid.Rows(c).Cells(1).Value.ToString.Replace("To: ", "")
                        Dim sNewAcombaAccount As String = AcombaCompanyInfo(ColName_AcombaCompany.Identifier, sNewAcombaIdentifier, ColName_AcombaCompany.AccountNumber)
                        ' The receiver's account is looked up by company name and used to find its
                        ' tab. DataGridViewFromAccountNumber must return a grid, or the Add below
                        ' throws and the remaining lines of this tab are skipped.
                        Dim sMyAccountNumber As String = AcombaCompanyInfo(ColName_AcombaCompany.CompanyName, sNewAcombaIdentifier, ColName_AcombaCompany.AccountNumber)
                        Dim sMyCompany As String = AcombaCompanyInfo(ColName_AcombaCompany.Identifier, sFromIdentifier, ColName_AcombaCompany.CompanyName)
                        Dim MyTabGrid As DataGridView =
                            DataGridViewFromAccountNumber(TabControl1, sMyAccountNumber)
                        MyTabGrid.Rows.Add(sAccountNumber, sDescription, "", sAmount)
                        MyTabGrid.Rows.Add(txtTargetAcombaNumber.Text, "", sAmount, "")
                    End If
                End If
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "AddTheCreditsToMyGrid", ex.Message, Erl)
        Finally
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Toggles the form between two fixed widths. Any width other than 597 goes to 597.
    ''' </summary>
    Private Sub cdmWidth_Click(sender As Object, e As EventArgs)
        If Width = 597 Then
            Width = 1356
        Else
            Width = 597
        End If
    End Sub

    ''' <summary>
    ''' Adds a numbered tab whose only control is a docked grid, so the grid is Controls(0) as
    ''' MakeTransfers expects.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        miTabCount = miTabCount + 1
        Dim myTabPage As TabPage = New TabPage
        myTabPage.Text = "Tab " & miTabCount
        TabControl1.Controls.Add(myTabPage)
        Dim myDataGirdView As DataGridView = New DataGridView
        myDataGirdView.Dock = DockStyle.Fill
        myTabPage.Controls.Add(myDataGirdView)
    End Sub
    ''' <summary>
    ''' Keeps the tab control filling the form minus fixed margins. A 1356-pixel-wide form gives a
    ''' 1321-pixel-wide tab control.
    ''' </summary>
    Private Sub frmTransfers_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Try
            TabControl1.Width = Width - 35
            TabControl1.Height = Height - 155
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "frmTransfers_SizeChanged", ex.Message, Erl)
        End Try
    End Sub
    ''' <summary>
    ''' Calling the ResizeEnd handler here applies the layout on every size change, including
    ''' maximize, not only after a drag.
    ''' </summary>
    Private Sub frmTransfers_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        frmTransfers_ResizeEnd(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Writes one journal file per grid on every tab after the first, but only when dgTransfers has
    ''' rows. Each grid's Name serves both as the table name and as the company name whose export
    ''' path receives the file.
    ''' </summary>
    Private Sub cmdExport_Click(sender As Object, e As EventArgs) Handles cmdExport.Click
        Try
            Dim ds As DataSet
            Dim dt As DataTable
            Dim dr As DataRow
            Dim dgv As DataGridView = Nothing

            If Me.dgTransfers.RowCount > 0 Then
                ds = New DataSet("Transfers")
                For t As Integer = 1 To Me.TabControl1.TabCount - 1
                    dgv = Nothing
                    For Each ctl As Object In Me.TabControl1.TabPages(t).Controls
                        If TypeName(ctl) = "DataGridView" Then
                            dgv = CType(ctl, DataGridView)
                            ' Every column becomes a string column named like the grid column.
                            ' Cells are copied by column index, skipping the new-row.
                            dt = New DataTable(dgv.Name)
                            For Each col As DataGridViewColumn In dgv.Columns
                                dt.Columns.Add(col.Name, Type.GetType("System.String"))
                            Next
                            dr = Nothing
                            For Each row As DataGridViewRow In dgv.Rows
                                If row.IsNewRow Then Continue For
                                dr = dt.NewRow()
                                For Each cell As DataGridViewCell In row.Cells
                                    dr(cell.ColumnIndex) = cell.Value
                                Next
                                dt.Rows.Add(dr)
                            Next
                            ' Two grids with the same Name make this Add throw. The error is
                            ' logged and the remaining tabs are not exported.
                            ds.Tables.Add(dt)
                            ' The path is the company's export folder, a backslash, then the
                            ' journal file name and extension. "Transfers" and the current time go
                            ' to GenerateAcombaFile along with the rows.
                            GenerateAcombaFile(dt, AcombaCompanyInfo(ColName_AcombaCompany.CompanyName, dgv.Name, ColName_AcombaCompany.ExportPath) & "\" & ReturnAcombaGlFileName(AcombaGlFiles_e.Journal) & "." & ReturnAcombaGlFileExtension(AcombaGlFiles_e.Journal), "Transfers", Now)
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdExport_Click", ex.Message, Erl)
        Finally
        End Try
    End Sub
End Class
