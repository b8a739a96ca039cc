''' <summary>
''' Windows form that lists one company's daily accounting summary rows for a date range, colors
''' them by export and deposit status, and exports the selected days to a text file in the company's
''' export folder. Load builds the columns, connects, selects the first company and loads the list;
''' the company combo, the date pickers, the refresh button and the fetch button each end by calling
''' LoadTheList again. moMyCompany holds the selected company's settings and CompanyChanged reloads
''' it before each query, so its multiple-daily-deposit flag drives both the SQL and the row colors.
''' Column Tags name the database fields, and SetListColors and the double-click handler read fixed
''' subitem positions (3, 14, 34), so the column order in SetList is part of that contract.
''' </summary>
Public Class frmAccountingSummary
    ''' <summary>
    ''' Module name passed to every log and error-log call.
    ''' </summary>
    Dim msModuleName As String = "frmAccountingSummary"

    ''' <summary>
    ''' Form-wide date range, which starts as the 15 days up to the moment the form is created. The
    ''' pickers and the fetch handler update these fields. LoadTheList reads the label texts
    ''' instead, and its locals of the same names shadow these fields.
    ''' </summary>
    Dim dFrom As Date = DateAdd(DateInterval.Day, -15, Now())
    Dim dTo As Date = Now()

    ''' <summary>
    ''' Settings of the company selected in cboCompany, replaced by CompanyChanged. It is read for
    ''' the deposit-mode SQL, the row colors, the export menu caption and the chart of accounts
    ''' passed to the fetch.
    ''' </summary>
    Dim moMyCompany As New modDataInAndOut.Company_Struc

    ''' <summary>
    ''' Passes the form and each captioned control to TranslateMyControl, then rebuilds the
    ''' overwrite combo. Its selection therefore has to be set again afterwards, as Load does.
    ''' </summary>
    Public Sub TranslateThisForm()
        Try
            TranslateMyControl(Me, Me)
            TranslateMyControl(Label_Company, Me)
            TranslateMyControl(Label_From, Me)
            TranslateMyControl(Label_To, Me)
            TranslateMyControl(cmdRefresh, Me)
            TranslateMyControl(cmdFetchFromClearView, Me)
            TranslateMyControl(cmdInfo, Me)
            TranslateMyControl(ListView1, Me)
            TranslateMyControl(RightClickList, Me)
            TranslateMyControl(Label_ListCount, Me)
            TranslateMyControl(Label_MultiDeposit, Me)

            SetupOverwriteCombo(cboOverwrite)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "BuildListOfControls", ex.Message, Erl)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the list's 40 columns. Each Tag is the field name that LoadTheList reads from the
    ''' query, while the header is display text only: the Date column reads Entry_Date and Total
    ''' reads Sales_Total. Zero-width columns are hidden but still filled, so their values can be
    ''' read back. The item text is subitem 0, so a subitem index equals its column index: Exported
    ''' is 3, Total 14 and Deposits 34. Inserting a column before these positions shifts the indices
    ''' used by SetListColors and the double-click handler.
    ''' </summary>
    Private Sub SetList()
        Try
            With ListView1
                .Items.Clear()
                .Columns.Clear()
                .FullRowSelect = True
                .View = View.Details

                Dim oColumn As ColumnHeader
                oColumn = .Columns.Add("ID", 0)
                oColumn.Tag = "ID"

                oColumn = .Columns.Add("tblCompanies_ID", 0)
                oColumn.Tag = "tblCompanies_ID"

                oColumn = .Columns.Add("Import_Date", 0)
                oColumn.Tag = "Import_Date"

                oColumn = .Columns.Add("Exported", 61, HorizontalAlignment.Center)
                oColumn.Tag = "Exported"

                oColumn = .Columns.Add("Export_Date", 0, HorizontalAlignment.Center)
                oColumn.Tag = "Export_Date"

                oColumn = .Columns.Add("Date", 80, HorizontalAlignment.Center)
                oColumn.Tag = "Entry_Date"

                oColumn = .Columns.Add("Sales_Net", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Sales_Net"

                oColumn = .Columns.Add("Sales_Product", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Sales_Product"

                oColumn = .Columns.Add("Sales_Non_Product", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Sales_Non_Product"

                oColumn = .Columns.Add("HST", 100, HorizontalAlignment.Right)
                oColumn.Tag = "HST"

                oColumn = .Columns.Add("GST", 100, HorizontalAlignment.Right)
                oColumn.Tag = "GST"

                oColumn = .Columns.Add("TVQ", 100, HorizontalAlignment.Right)
                oColumn.Tag = "TVQ"

                oColumn = .Columns.Add("CountedCash", 100, HorizontalAlignment.Right)
                oColumn.Tag = "CountedCash"

                oColumn = .Columns.Add("ForeignCash", 100, HorizontalAlignment.Right)
                oColumn.Tag = "ForeignCash"

                oColumn = .Columns.Add("Total", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Sales_Total"

                oColumn = .Columns.Add("Interac", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Sales_Interac"

                oColumn = .Columns.Add("Flash", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Flash"

                oColumn = .Columns.Add("Visa", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Sales_Visa"

                oColumn = .Columns.Add("MC", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Sales_MasterCard"

                oColumn = .Columns.Add("Amex", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Sales_Amex"

                oColumn = .Columns.Add("JCB", 100, HorizontalAlignment.Right)
                oColumn.Tag = "JCB"

                oColumn = .Columns.Add("GiftCertificate", 100, HorizontalAlignment.Right)
                oColumn.Tag = "GiftCertificate"

                oColumn = .Columns.Add("Gift_Card", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Sales_Gift_Card"

                oColumn = .Columns.Add("OtherPayment", 100, HorizontalAlignment.Right)
                oColumn.Tag = "OtherPayments"

                oColumn = .Columns.Add("Visa_Mobile", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Sales_Visa_Mobile"

                oColumn = .Columns.Add("MC_Mobile", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Sales_MasterCard_Mobile"

                oColumn = .Columns.Add("Amex_Mobile", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Sales_Amex_Mobile"

                oColumn = .Columns.Add("McDelivery", 100, HorizontalAlignment.Right)
                oColumn.Tag = "McDelivery"

                oColumn = .Columns.Add("Uber", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Uber"

                oColumn = .Columns.Add("SkipTheDishes", 100, HorizontalAlignment.Right)
                oColumn.Tag = "SkipTheDishes"

                oColumn = .Columns.Add("OtherCreditSales", 100, HorizontalAlignment.Right)
                oColumn.Tag = "OtherCreditSales"

                oColumn = .Columns.Add("GC_Other", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Sales_Gift_Card_Other"

                oColumn = .Columns.Add("Deposit", 100, HorizontalAlignment.Right)
                oColumn.Tag = "Deposit"

                oColumn = .Columns.Add("OverShort", 100, HorizontalAlignment.Right)
                oColumn.Tag = "OverShort"

                ' Hidden column filled by the query's Sales_Deposits alias; SetListColors compares
                ' it with Total at position 14.
                oColumn = .Columns.Add("Deposits", 0, HorizontalAlignment.Right)
                oColumn.Tag = "Sales_Deposits"

                oColumn = .Columns.Add("TotalCreditSales", 100, HorizontalAlignment.Right)
                oColumn.Tag = "TotalCreditSales"

                oColumn = .Columns.Add("UberRefund", 100, HorizontalAlignment.Right)
                oColumn.Tag = "UberRefund"

                oColumn = .Columns.Add("DoorDash", 100, HorizontalAlignment.Right)
                oColumn.Tag = "DoorDash"

                oColumn = .Columns.Add("DoorDashCredit", 100, HorizontalAlignment.Right)
                oColumn.Tag = "DoorDashCredit"

                oColumn = .Columns.Add("InteracMobile", 100, HorizontalAlignment.Right)
                oColumn.Tag = "InteracMobile"

            End With
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SetList", ex.Message, Erl)
        Finally

        End Try
    End Sub
    Private Sub frmAccountingSummary_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


        ' Stores the position so that LoadFormPosition can restore it the next time the form
        ' loads.
        SaveFormPosition(Me)
    End Sub

    ''' <summary>
    ''' Sets up the form in this order: position, columns, default dates, database connection,
    ''' company selection with its list load, then translation and the overwrite default.
    ''' </summary>
    Private Sub frmAccountingSummary_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            SetupOverwriteCombo(cboOverwrite)
            WriteToLog(msModuleName & "\frmAccountingSummary_Load", True)
            ' Default corner position, replaced when LoadFormPosition restores a saved one.
            Me.Left = 10
            Me.Top = 10
            LoadFormPosition(Me)

            ' The columns must exist before any load, because LoadTheList takes its field names
            ' from their Tags.
            SetList()
            ' The date controls are seeded from the fields. After this, LoadTheList reads its
            ' range from these texts.
            lblFrom.Text = Format(dFrom, "yyyy-MM-dd")
            txtTo.Text = Format(dTo, "yyyy-MM-dd")
            If ConnectToDatabase(db, "") = True Then
                If PopulateCompanyComboBox(cboCompany) = True Then
                    ' Selecting the first company and calling the drop-down handler runs
                    ' CompanyChanged(True), which fills moMyCompany and then loads the list.
                    cboCompany.SelectedIndex = 0
                    cboCompany_DropDownClosed(Nothing, Nothing)
                End If
            End If
            If LoadTheList() = True Then
            End If

            TranslateThisForm()
            ' Set after TranslateThisForm has rebuilt the combo. Index 1 leaves
            ' gbOverwriteExistingRows False on the next fetch, because only index 0 turns
            ' overwriting on.
            cboOverwrite.SelectedIndex = 1
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "frmAccountingSummary_Load", ex.Message, Erl)
        Finally

        End Try
    End Sub

    Private Sub cboCompany_Click(sender As Object, e As EventArgs) Handles cboCompany.Click

    End Sub

    ''' <summary>
    ''' Reloads the rows for the selected company and date range. It refreshes moMyCompany first,
    ''' then builds a query whose Sales_Deposits column depends on the deposit mode. Each record
    ''' becomes a list item by walking the columns and reading the field named by each Tag. The
    ''' Finally block restores the cursor, closes the reader, disposes the command and recolors
    ''' whatever rows were added, even after an error.
    ''' </summary>
    Private Function LoadTheList() As Boolean
        LoadTheList = False
        Dim cmdDatabaseReadOleDb As New OleDb.OleDbCommand
        Me.Cursor = Cursors.WaitCursor
        Dim drDataRecords As OleDb.OleDbDataReader
        Dim I As Integer
        Try
            ' Refreshes moMyCompany without reloading. Passing True would recurse, because
            ' CompanyChanged(True) calls back into this function.
            CompanyChanged(False)
            ListView1.Items.Clear()
            Dim sSQL As String = " SELECT *  "
            ' With multiple daily deposits, Sales_Deposits is the sum of the Total of the linked
            ' cash-deposit rows, and a day with no deposit rows gets NULL from the SUM. Otherwise
            ' a constant 0 keeps the column present. The loop reads every Tag, including
            ' Sales_Deposits, and a missing field would throw.
            If moMyCompany.RelatingChartOfAccounts.MultipleDailyCashDeposits = True Then
                sSQL = sSQL & " ,(SELECT Sum([Total]) as Sales_DepositsName FROM tblAccountingSummaryCashDeposits WHERE ((tblAccountingSummaryCashDeposits.tblAccountingSummary_ID) =  tblAccountingSummary.ID)) AS Sales_Deposits "
            Else
                sSQL = sSQL & " , 0 as Sales_Deposits"
            End If

            sSQL = sSQL & " FROM tblAccountingSummary "

            sSQL = sSQL & " WHERE (tblCompanies_ID = ?) "

            ' These locals shadow the form fields. The range covers whole days: From starts at
            ' midnight and To ends at 23:59:59, so rows anywhere on the last day are included.
            ' Text that CDate can't parse throws into the catch, and the list stays empty because
            ' it was already cleared.
            Dim dFrom As Date = CDate(lblFrom.Text & " 00:00:00")
            Dim dTo As Date = CDate(txtTo.Text & " 23:59:59")
            sSQL = sSQL & " AND (Entry_Date >= ? ) "
            sSQL = sSQL & " AND (Entry_Date <= ? ) "
            sSQL = sSQL & " ORDER BY Entry_Date "
            cmdDatabaseReadOleDb = New OleDb.OleDbCommand(sSQL, db)
            ' OleDb parameters are positional, so they must be added in the order of the ? marks:
            ' company, start, end. The company ID is the value of the selected combo item.
            cmdDatabaseReadOleDb.Parameters.AddWithValue("?", cboCompany.SelectedItem.value)
            cmdDatabaseReadOleDb.Parameters.Add("?", OleDb.OleDbType.Date).Value = dFrom
            cmdDatabaseReadOleDb.Parameters.Add("?", OleDb.OleDbType.Date).Value = dTo
            drDataRecords = cmdDatabaseReadOleDb.ExecuteReader
            If drDataRecords.HasRows Then
                Do While drDataRecords.Read
                    Dim oListItem As New ListViewItem
                    oListItem.UseItemStyleForSubItems = True
                    oListItem.Text = drDataRecords("ID").ToString

                    ' Starts at 1 because column 0 (ID) is already the item text.
                    For I = 1 To ListView1.Columns.Count - 1
                        Dim sFieldName As String = ListView1.Columns.Item(I).Tag.ToString
                        ' Entry_Date is tested first because it also contains _DATE. It is shown
                        ' as yyyy-MM-dd, and when the field is empty no subitem is added for it.
                        If sFieldName.ToUpper.Contains("ENTRY_DATE") = True Then
                            If drDataRecords(ListView1.Columns.Item(I).Tag).ToString() <> "" Then
                                Dim sValue As String = drDataRecords(ListView1.Columns.Item(I).Tag).ToString()
                                Dim dValue As Date = CDate(sValue)
                                oListItem.SubItems.Add(Format(dValue, "yyyy-MM-dd"))
                            End If
                        Else
                            ' Exported, Export_Date, tblCompanies_ID and Import_Date are shown as
                            ' raw text. The Exported text is the value that SetListColors passes
                            ' to CBool.
                            If sFieldName.ToUpper.Contains("EXPORT") Or sFieldName.ToUpper.Contains("TBLCO") Or sFieldName.ToUpper.Contains("_DATE") Then
                                oListItem.SubItems.Add(drDataRecords(ListView1.Columns.Item(I).Tag).ToString)
                            Else
                                Dim dValue As Double
                                ' Every other field is an amount, shown with two decimals and
                                ' digit grouping; for example 1234.5 becomes 1,234.50 under a
                                ' culture that uses those separators. A zero total therefore shows
                                ' as 0.00, the exact text that SetListColors matches.
                                dValue = MakeZeroIfNull(drDataRecords(ListView1.Columns.Item(I).Tag).ToString, "")
                                oListItem.SubItems.Add(FormatNumber(dValue, 2, , , TriState.True))
                            End If
                        End If
                    Next

                    ListView1.Items.Add(oListItem)
                Loop
            End If
            ' Shows the number of rows loaded.
            lblListCount.Text = ListView1.Items.Count
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheList", ex.Message, I)
        Finally
            Me.Cursor = Cursors.Default
            If drDataRecords IsNot Nothing Then drDataRecords.Close()
            drDataRecords = Nothing
            cmdDatabaseReadOleDb.Dispose()
            cmdDatabaseReadOleDb = Nothing
            SetListColors()
        End Try
    End Function

    ''' <summary>
    ''' Asks for a date range, then opens the navigator that fetches accounting summaries for the
    ''' selected company, and reloads the list when the navigator reports success. The overwrite
    ''' choice is first copied to the global gbOverwriteExistingRows. The companies table is wrapped
    ''' in a DataSet for the navigator.
    ''' </summary>
    Private Sub cmdFetchFromClearView_Click(sender As Object, e As EventArgs) Handles cmdFetchFromClearView.Click
        Try
            ' True only when the first entry of cboOverwrite is selected.
            gbOverwriteExistingRows = cboOverwrite.SelectedIndex = 0
            Dim dtCompanies As New DataTable("Companies")

            WriteToLog("Fetching Company ID", True)
            Dim lCompanyID As Long = MakeZeroIfNull(cboCompany.SelectedItem.value, "")
            WriteToLog("Got Company ID: " & lCompanyID, True)
            If CompaniesToDataTable(dtCompanies, 0) = True Then
                ' Chart of accounts of the company loaded by CompanyChanged; its deposit mode and
                ' Donation_Check flag are forwarded to the navigator.
                Dim oChartOfAccounts As ChartOfAccount_struc = moMyCompany.RelatingChartOfAccounts
                ' add company table
                Dim ds As New DataSet
                ds.Tables.Add(dtCompanies)

                Me.Cursor = Cursors.WaitCursor
                WriteToLog("Opening Navigator", True)
                ' Once the range form returns True, the labels are refreshed from the fields dFrom
                ' and dTo. The same fields bound the fetch, so the reloaded list covers the
                ' fetched range.
                If frmDateRange.LoadTheForm(dFrom, dTo, Me) = True Then
                    lblFrom.Text = Format(dFrom, "yyyy-MM-dd")
                    txtTo.Text = Format(dTo, "yyyy-MM-dd")
                    If frmClearViewNavigator.LoadTheForm(WhatToFetch_e.AccountingSummary, Me, ds, lCompanyID, dFrom, dTo, oChartOfAccounts.MultipleDailyCashDeposits, False, oChartOfAccounts.Donation_Check) = True Then
                        ' The navigator's default instance is disposed before the reload, so the
                        ' next fetch gets a new instance.
                        frmClearViewNavigator.Dispose()
                        LoadTheList()
                    End If
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdFetchFromClearView_Click", ex.Message, Erl)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the drop-down closes and is also called from Load; both paths reload the list.
    ''' </summary>
    Private Sub cboCompany_DropDownClosed(sender As Object, e As EventArgs) Handles cboCompany.DropDownClosed
        CompanyChanged(True)
    End Sub
    ''' <summary>
    ''' Replaces moMyCompany with a new structure keyed by the selected item's ID and fills it
    ''' through GetMyCompany. It shows the deposit mode as Yes/No or Oui/Non depending on gsLangage,
    ''' and reloads the list only when asked. When GetMyCompany fails, the label and list are left
    ''' as they were. iStep records progress and is logged with any error.
    ''' </summary>
    Private Sub CompanyChanged(bLoadTheList As Boolean)
        Dim iStep As Integer
        Try
            iStep = 10
            moMyCompany = New Company_Struc
            iStep = 20
            moMyCompany.ID = MakeZeroIfNull(cboCompany.SelectedItem.value, "")
            iStep = 30
            If GetMyCompany(moMyCompany) = True Then
                If moMyCompany.RelatingChartOfAccounts.MultipleDailyCashDeposits = True Then
                    lblMultiDeposit.Text = IIf(gsLangage = "English", "Yes", "Oui")
                Else
                    lblMultiDeposit.Text = IIf(gsLangage = "English", "No", "Non")
                End If
                iStep = 40
                If bLoadTheList = True Then LoadTheList()
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "CompanyChanged", ex.Message, iStep)
        Finally

        End Try
    End Sub
    Private Sub cmdFrom_Click(sender As Object, e As EventArgs) Handles cmdFrom.Click
        PickDateRange(True)
    End Sub

    Private Sub cmdTo_Click(sender As Object, e As EventArgs) Handles cmdTo.Click
        PickDateRange(False)
    End Sub
    ''' <summary>
    ''' Opens the date picker on the form's dFrom and dTo, starting on the start or end date
    ''' according to bFromStart. When the picker returns True, it shows the new range and reloads.
    ''' An end before the start is raised to the start: picking a From of day 20 while To is day 18
    ''' leaves both on day 20.
    ''' </summary>
    Private Sub PickDateRange(bFromStart As Boolean)
        Try
            Dim bMultipleSelected As Boolean = True
            If frmPickDate.LoadTheForm(dFrom, dTo, bFromStart, bMultipleSelected, Me) = True Then
                lblFrom.Text = Format(dFrom, "yyyy-MM-dd")
                If dTo < dFrom Then dTo = dFrom
                txtTo.Text = Format(dTo, "yyyy-MM-dd")
                LoadTheList()
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdFrom_Click", ex.Message, Erl)
        Finally

        End Try
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        LoadTheList()
    End Sub

    Private Sub ExportSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportSelectedToolStripMenuItem.Click
        ExportMyLine()
    End Sub
    ''' <summary>
    ''' Exports the selected days into one text buffer, which is written to the company's export
    ''' folder once every selected item is done.
    ''' </summary>
    Private Sub ExportMyLine(Optional WithPreview As Boolean = False, Optional AllInOneFile As Boolean = False)
        Try
            ' Global flag cleared at the start of every export run, so a value left over from an
            ' earlier run does not apply to this one.
            gbIgnoreUnbalance = False

            Dim I As Integer = 0
            Dim sMultipleDays As String = ""
            Dim sExportFile As String = ""
            ' IDs of the days whose text went into the buffer. They are flagged only after the
            ' file has been written.
            Dim aExportedIDs As New List(Of Long)
            If ListView1.SelectedItems.Count > 0 Then

                ' The buffer starts with two header lines, written once for the whole run: the
                ' company name, then a fixed line. Each day's text is appended after them.
                sMultipleDays = sMultipleDays & "Exportation pour " & cboCompany.Text & vbCrLf
                sMultipleDays = sMultipleDays & "LGL7" & vbCrLf
                For Each oListItem As ListViewItem In ListView1.SelectedItems
                    I = I + 1
                    Dim myReadStructure As New AccountingSummary_struc
                    myReadStructure.ID = MakeZeroIfNull(oListItem.Text, "")
                    ' A day whose summary can't be read is skipped without a message.
                    If GetMyAccountSummary(myReadStructure) = True Then
                        Dim ExportNow As Boolean = False
                        If myReadStructure.Exported = True Then
                            Dim question As String = ""
                            question = question & IIf(gsLangage = "English", "The record for the ", "Le record pour le ") & Format(myReadStructure.Entry_Date, "yyyy-MM-dd") & IIf(gsLangage = "English", " was already exported ", " était déjà exporté") & vbCrLf
                            question = question & IIf(gsLangage = "English", "on ", "le ") & Format(myReadStructure.Export_Date, "yyyy-MM-dd HH:mm:ss") & IIf(gsLangage = "English", ". Do you want to export it again?", ". Voulez-vous l'exporter à nouveau?") & vbCrLf
                            If MsgBox(question, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then ExportNow = True
                        Else
                            ExportNow = True
                        End If
                        If ExportNow = True Then
                            Dim ThisIsTheLastRecord As Boolean = ListView1.SelectedItems.Count = I
                            Dim sCompanyNumber As String = Format(myReadStructure.RelatingCompany.Unique_Number, "00")
                            ' The file name is GlImport. followed by the company's Unique_Number
                            ' and I, each padded to two digits. Company 7 with the third selected
                            ' item gives GlImport.0703. If the second of three selected days is
                            ' declined, the third still gives suffix 03.
                            Dim sExportFileName As String = "GlImport." & sCompanyNumber & Format(I, "00")
                            ' AllInOneFile is passed to the builders as bDoMultipleDays. The run
                            ' writes a single file whether or not it is set.
                            If DoTheWork(myReadStructure, WithPreview, MakeZeroIfNull(oListItem.Text, ""), AllInOneFile, sMultipleDays, ThisIsTheLastRecord) = True Then
                                ' The day's text is in the buffer. The file, named after the last
                                ' day exported, is written once every selected item is done.
                                sExportFile = myReadStructure.RelatingCompany.Path_Export & "\" & sExportFileName
                                aExportedIDs.Add(myReadStructure.ID)
                            Else
                                ' A failed day ends the run: nothing is written, no day is flagged
                                ' and the list is not reloaded.
                                Return
                            End If

                        End If
                    End If
                Next
                ' Nothing is written when no day was exported. With preview, Shell opens the
                ' written file in notepad.
                If aExportedIDs.Count > 0 AndAlso TextToFile(sMultipleDays, sExportFile, True) Then
                    If WithPreview = True Then Shell("notepad " & sExportFile, AppWinStyle.NormalFocus)
                    ' A day is flagged as exported once the file holds its text.
                    For Each lExportedID As Long In aExportedIDs
                        UpdateExportedFlag(lExportedID, True, "tblAccountingSummary")
                    Next
                End If
                ' Reloads so that the Exported column and the colors show the new flags.
                LoadTheList()
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ExportSelectedToolStripMenuItem_Click", ex.Message, Erl)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Builds one day's export text and appends it to sMultipleDaysHolder. The deposit section
    ''' comes first. When chkSales is set, either the gift-card section (if chkGiftCardsOnly is also
    ''' set) or the full sales section follows; with chkSales off, only deposits are built. MyTotal
    ''' is handed to both the deposit builder and the sales builder. The result is True when any
    ''' builder returned True, so deposits failing but sales succeeding still gives True. The text
    ''' is appended even when the result is False.
    ''' </summary>
    Private Function DoTheWork(ByRef MyStructure As AccountingSummary_struc, WithPreview As Boolean, ID As Long, bDoMultipleDays As Boolean, ByRef sMultipleDaysHolder As String, ThisIsTheLastRecord As Boolean) As Boolean
        DoTheWork = False
        Try

            Dim sAllText As String = ""
            Dim MyTotal As Double = 0
            If BuildAccountingSummaryDeposits2(MyStructure, "Depot Clearview - ", sAllText, bDoMultipleDays, MyTotal) = True Then
                DoTheWork = True
            Else
            End If
            If MyStructure.RelatingCompany.RelatingChartOfAccounts.chkSales = True And MyStructure.RelatingCompany.RelatingChartOfAccounts.chkGiftCardsOnly = True Then
                If BuildAccountingSummaryToAcombaForGiftCardsFromStructure(MyStructure, "Gift Card - ", sAllText, bDoMultipleDays, False) = True Then
                    DoTheWork = True
                End If
            Else
                If MyStructure.RelatingCompany.RelatingChartOfAccounts.chkSales = True Then
                    If BuildAccountingSummarySales(MyStructure, "Vente Clearview - ", sAllText, bDoMultipleDays, MyTotal) = True Then
                        DoTheWork = True
                    Else
                    End If

                End If
            End If

            sMultipleDaysHolder = sMultipleDaysHolder & sAllText
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DoTheWork", ex.Message, Erl)
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Adds NewValues into AddToThisStructure field by field, passing both sides through
    ''' MakeZeroIfNull first, so the target accumulates totals across days. It covers the same
    ''' amount fields that ZeroMyStructure clears, and it leaves ID and dates untouched.
    ''' </summary>
    Private Function SumMyStructure(ByRef AddToThisStructure As AccountingSummary_struc, ByRef NewValues As AccountingSummary_struc) As Boolean
        SumMyStructure = False
        Try

            AddToThisStructure.CountedCash = MakeZeroIfNull(AddToThisStructure.CountedCash, "") + MakeZeroIfNull(NewValues.CountedCash, "")
            AddToThisStructure.Deposit = MakeZeroIfNull(AddToThisStructure.Deposit, "") + MakeZeroIfNull(NewValues.Deposit, "")
            AddToThisStructure.Flash = MakeZeroIfNull(AddToThisStructure.Flash, "") + MakeZeroIfNull(NewValues.Flash, "")
            AddToThisStructure.ForeignCash = MakeZeroIfNull(AddToThisStructure.ForeignCash, "") + MakeZeroIfNull(NewValues.ForeignCash, "")
            AddToThisStructure.GiftCertificate = MakeZeroIfNull(AddToThisStructure.GiftCertificate, "") + MakeZeroIfNull(NewValues.GiftCertificate, "")
            AddToThisStructure.GST = MakeZeroIfNull(AddToThisStructure.GST, "") + MakeZeroIfNull(NewValues.GST, "")
            AddToThisStructure.HST = MakeZeroIfNull(AddToThisStructure.HST, "") + MakeZeroIfNull(NewValues.HST, "")
            AddToThisStructure.JCB = MakeZeroIfNull(AddToThisStructure.JCB, "") + MakeZeroIfNull(NewValues.JCB, "")
            AddToThisStructure.McDelivery = MakeZeroIfNull(AddToThisStructure.McDelivery, "") + MakeZeroIfNull(NewValues.McDelivery, "")
            AddToThisStructure.OperatingSupplies = MakeZeroIfNull(AddToThisStructure.OperatingSupplies, "") + MakeZeroIfNull(NewValues.OperatingSupplies, "")
            AddToThisStructure.OtherPayments = MakeZeroIfNull(AddToThisStructure.OtherPayments, "") + MakeZeroIfNull(NewValues.OtherPayments, "")
            AddToThisStructure.OverShort = MakeZeroIfNull(AddToThisStructure.OverShort, "") + MakeZeroIfNull(NewValues.OverShort, "")
            AddToThisStructure.Sales_Amex = MakeZeroIfNull(AddToThisStructure.Sales_Amex, "") + MakeZeroIfNull(NewValues.Sales_Amex, "")
            AddToThisStructure.Sales_Amex_Mobile = MakeZeroIfNull(AddToThisStructure.Sales_Amex_Mobile, "") + MakeZeroIfNull(NewValues.Sales_Amex_Mobile, "")
            AddToThisStructure.Sales_Gift_Card = MakeZeroIfNull(AddToThisStructure.Sales_Gift_Card, "") + MakeZeroIfNull(NewValues.Sales_Gift_Card, "")
            AddToThisStructure.Sales_Gift_Card_Other = MakeZeroIfNull(AddToThisStructure.Sales_Gift_Card_Other, "") + MakeZeroIfNull(NewValues.Sales_Gift_Card_Other, "")
            AddToThisStructure.Sales_Interac = MakeZeroIfNull(AddToThisStructure.Sales_Interac, "") + MakeZeroIfNull(NewValues.Sales_Interac, "")
            AddToThisStructure.Sales_MasterCard = MakeZeroIfNull(AddToThisStructure.Sales_MasterCard, "") + MakeZeroIfNull(NewValues.Sales_MasterCard, "")
            AddToThisStructure.Sales_MasterCard_Mobile = MakeZeroIfNull(AddToThisStructure.Sales_MasterCard_Mobile, "") + MakeZeroIfNull(NewValues.Sales_MasterCard_Mobile, "")
            AddToThisStructure.Sales_Net = MakeZeroIfNull(AddToThisStructure.Sales_Net, "") + MakeZeroIfNull(NewValues.Sales_Net, "")
            AddToThisStructure.Sales_Non_Product = MakeZeroIfNull(AddToThisStructure.Sales_Non_Product, "") + MakeZeroIfNull(NewValues.Sales_Non_Product, "")
            AddToThisStructure.Sales_Product = MakeZeroIfNull(AddToThisStructure.Sales_Product, "") + MakeZeroIfNull(NewValues.Sales_Product, "")
            AddToThisStructure.Sales_Total = MakeZeroIfNull(AddToThisStructure.Sales_Total, "") + MakeZeroIfNull(NewValues.Sales_Total, "")
            AddToThisStructure.Sales_Visa = MakeZeroIfNull(AddToThisStructure.Sales_Visa, "") + MakeZeroIfNull(NewValues.Sales_Visa, "")
            AddToThisStructure.Sales_Visa_Mobile = MakeZeroIfNull(AddToThisStructure.Sales_Visa_Mobile, "") + MakeZeroIfNull(NewValues.Sales_Visa_Mobile, "")
            AddToThisStructure.TotalCreditSales = MakeZeroIfNull(AddToThisStructure.TotalCreditSales, "") + MakeZeroIfNull(NewValues.TotalCreditSales, "")
            AddToThisStructure.TVQ = MakeZeroIfNull(AddToThisStructure.TVQ, "") + MakeZeroIfNull(NewValues.TVQ, "")
            AddToThisStructure.OtherCreditSales = MakeZeroIfNull(AddToThisStructure.OtherCreditSales, "") + MakeZeroIfNull(NewValues.OtherCreditSales, "")
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SumMyStructure", ex.Message, Erl)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Sets to zero the amount fields that SumMyStructure adds. A zeroed structure followed by sums
    ''' then holds only the totals of the added days.
    ''' </summary>
    Private Function ZeroMyStructure(ByRef MyStructure As AccountingSummary_struc) As Boolean
        ZeroMyStructure = False
        Try
            MyStructure.CountedCash = 0
            MyStructure.Deposit = 0
            MyStructure.Flash = 0
            MyStructure.ForeignCash = 0
            MyStructure.GiftCertificate = 0
            MyStructure.GST = 0
            MyStructure.HST = 0
            MyStructure.JCB = 0
            MyStructure.McDelivery = 0
            MyStructure.OperatingSupplies = 0
            MyStructure.OtherPayments = 0
            MyStructure.OverShort = 0
            MyStructure.Sales_Amex = 0
            MyStructure.Sales_Amex_Mobile = 0
            MyStructure.Sales_Gift_Card = 0
            MyStructure.Sales_Gift_Card_Other = 0
            MyStructure.Sales_Interac = 0
            MyStructure.Sales_MasterCard = 0
            MyStructure.Sales_MasterCard_Mobile = 0
            MyStructure.Sales_Net = 0
            MyStructure.Sales_Non_Product = 0
            MyStructure.Sales_Product = 0
            MyStructure.Sales_Total = 0
            MyStructure.Sales_Visa = 0
            MyStructure.Sales_Visa_Mobile = 0
            MyStructure.TotalCreditSales = 0
            MyStructure.OtherCreditSales = 0
            MyStructure.TVQ = 0
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SumMyStructure", ex.Message, Erl)
        Finally

        End Try
    End Function

    Private Sub ExportSelectedWithPreviewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportSelectedWithPreviewToolStripMenuItem.Click
        ExportMyLine(True)
    End Sub

    Private Sub MarkAsExportedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkAsExportedToolStripMenuItem.Click
        MarkAsExportedOrNot(True)
    End Sub
    ''' <summary>
    ''' Sets the flag for each selected row, using its ID from the item text. A failed update is
    ''' ignored and the remaining rows still run. The list is reloaded once afterwards so the colors
    ''' update.
    ''' </summary>
    Private Sub MarkAsExportedOrNot(MarkAsExported As Boolean)
        Try
            If ListView1.SelectedItems.Count > 0 Then
                For Each oListItem As ListViewItem In ListView1.SelectedItems
                    If UpdateExportedFlag(MakeZeroIfNull(oListItem.Text, ""), MarkAsExported, "tblAccountingSummary") = True Then

                    End If
                Next
                LoadTheList()
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "MarkAsExportedOrNot", ex.Message, Erl)
        Finally

        End Try
    End Sub

    Private Sub MarkAsNotExportedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkAsNotExportedToolStripMenuItem.Click
        MarkAsExportedOrNot(False)
    End Sub

    ''' <summary>
    ''' Asks for confirmation once, then deletes the selected rows by ID. The first failed delete
    ''' shows a message and stops before the reload, so rows deleted before it stay in the list
    ''' until the next refresh.
    ''' </summary>
    Private Sub DeleteSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSelectedToolStripMenuItem.Click
        Try
            If ConfirmDeletion("") = True Then
                If ListView1.SelectedItems.Count > 0 Then
                    For Each oListItem As ListViewItem In ListView1.SelectedItems
                        If DeleteMyRow("tblAccountingSummary", MakeZeroIfNull(oListItem.Text, ""), "ID") = True Then

                        Else
                            MsgBox("Something Went Wrong")
                            Return
                        End If
                    Next
                    LoadTheList()
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DeleteSelectedToolStripMenuItem_Click", ex.Message, Erl)
        Finally

        End Try
    End Sub

    Private Sub cmdInfo_Click(sender As Object, e As EventArgs) Handles cmdInfo.Click
        ' Opens the info form modally through its default instance.
        frmAccountingSummaryInfo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Colors rows using fixed subitem positions: 14 is Total, 3 is Exported and 34 is
    ''' Sales_Deposits. The checks run in order and a later color overrides an earlier one. A zero
    ''' total turns the row pink and an exported row turns green. With multiple daily deposits, a
    ''' total and deposit sum that WithinTolerence rejects turns the row yellow: Total 500.00
    ''' against Deposits 0.00 would be yellow whatever its earlier color.
    ''' </summary>
    Private Sub SetListColors()
        Try
            For Each oItem As ListViewItem In ListView1.Items
                If oItem.SubItems.Item(14).Text = "0.00" Then oItem.BackColor = Color.LightPink
                ' CBool reads the raw True/False text that LoadTheList stored in the Exported
                ' column.
                If CBool(oItem.SubItems.Item(3).Text) = True Then oItem.BackColor = Color.LightGreen
                If moMyCompany.RelatingChartOfAccounts.MultipleDailyCashDeposits = True Then
                    Dim MyValue1 As Double = MakeZeroIfNull(oItem.SubItems.Item(14).Text, "")
                    Dim MyValue2 As Double = MakeZeroIfNull(oItem.SubItems.Item(34).Text, "")
                    If WithinTolerence(MyValue1, MyValue2) = True Then
                    Else
                        oItem.BackColor = Color.Yellow
                    End If
                End If
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SetListColors", ex.Message, Erl)
        Finally

        End Try
    End Sub

    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        If ListView1.SelectedItems.Count > 0 Then
            ' Subitem 14 is Total (Sales_Total), the amount the deposits should reach. It goes to
            ' the deposits form together with the ID of the first selected row.
            Dim dValue As Double = MakeZeroIfNull(ListView1.SelectedItems.Item(0).SubItems.Item(14).Text, "")
            frmAccountingSummaryDeposits.LoadTheForm(MakeZeroIfNull(ListView1.SelectedItems.Item(0).Text, ""), dValue, Me)
        End If
    End Sub

    ''' <summary>
    ''' On every mouse down, before the context menu opens, the export item's caption is rebuilt
    ''' from the export path in moMyCompany. It is worded in English or French according to
    ''' gsLangage and names the folder of the company loaded most recently.
    ''' </summary>
    Private Sub ListView1_MouseDown(sender As Object, e As MouseEventArgs) Handles ListView1.MouseDown
        Try
            If gsLangage = "English" Then
                Me.ExportSelectedToolStripMenuItem.Text = "Export Selected to " & moMyCompany.Path_Export

            Else
                Me.ExportSelectedToolStripMenuItem.Text = "Exporter la Selection a " & moMyCompany.Path_Export
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ListView1_MouseDown", ex.Message, Erl)
        End Try
    End Sub

    Private Sub ExportSummOfSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Variant with preview and AllInOneFile: after export, the written file is opened in notepad.
    ''' </summary>
    Private Sub ExportSelectedAsOneFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportSelectedAsOneFileToolStripMenuItem.Click
        ExportMyLine(True, True)

    End Sub
End Class
