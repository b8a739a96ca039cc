''' <summary>
''' Drives an embedded WebBrowser through a store reporting site and imports three kinds of data
''' into the database: daily accounting summaries, supplier invoices, or the store list. LoadTheForm
''' is the entry point. It shows the form and picks a branch by WhatToFetch. GetMyInfo then
''' navigates to the filtered report, and ExtractDataFromWebPage copies that page's HTML table into
''' a new DataTable appended to the caller's DataSet. LoadTheForm then walks those rows, calling
''' save helpers and per-row page scrapers. Every step shares the single WebBrowser1, so navigations
''' run one after another and each scraper reads whatever page the previous navigation left loaded.
''' Header cells are matched by English or French words, and gsLangage picks status texts and tax
''' category names.
''' </summary>
Public Class frmClearViewNavigator
    Dim msModuleName As String = "frmClearViewNavigator"

    Dim mbOK As Boolean = False
    Dim mbOverwriteRecords As Boolean = False
    ''' <summary>
    ''' Restores the position that FormClosing stored with SaveFormPosition; a failure is only
    ''' logged and the form still opens.
    ''' </summary>
    Private Sub frmClearViewNavigator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            LoadFormPosition(Me)

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "frmClearViewNavigator_Load", ex.Message, Erl)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when at least one record of the chosen kind was saved. For accounting, that
    ''' means an in-range summary row; for invoices, a row whose header, taxes and details all
    ''' saved; for the store list, any company. ReturnedDataSet must already hold a Companies table
    ''' containing the IdOfCompany row. The imported rows are read back from Tables(1), so that
    ''' Companies table is expected to be the only table present before the call.
    ''' </summary>
    Public Function LoadTheForm(ByRef WhatToFetch As WhatToFetch_e, ByRef CallingForm As Form, ByRef ReturnedDataSet As DataSet, ByVal IdOfCompany As Long, ByVal dStartDate As Date, ByVal dEndDate As Date, FetchMultipleDailyDeposits As Boolean, Optional OnlyGetHST As Boolean = False, Optional FetchDonations As Boolean = False) As Boolean
        Dim bRetVal As Boolean = False
        Try
            mbOverwriteRecords = False
            mbOK = False
            Visible = True
            TopMost = False
            ' Show is modeless, so the form appears while this method keeps running on the UI
            ' thread; the caller gets control back only after the whole import and the Close
            ' below.
            Show()
            Wait(1)
            ' The wait cursor set here lasts only until GetToClearView2 runs, because that
            ' method's Finally block sets the cursor back to Default.
            Me.Cursor = Cursors.WaitCursor
            Select Case WhatToFetch
                Case WhatToFetch_e.AccountingSummary

                    WriteToLog("Fetching Accounting", True)

                    ' GetToClearView2 returns True without navigating or signing in, so this
                    ' branch proceeds with whatever session the browser already holds.
                    If GetToClearView2() Then
                        ' Filled ByRef by GetMyInfo with the store's option value from the report
                        ' page's drop-down, then reused to build the deposit and donation page
                        ' addresses for each day.
                        Dim lStoreID As Long = 0
                        If GetMyInfo(WhatToFetch, ReturnedDataSet, IdOfCompany, dStartDate, dEndDate, lStoreID) Then
                            If ExtractDataFromWebPage(WhatToFetch, ReturnedDataSet, IdOfCompany, dStartDate, dEndDate) Then
                                GroupBoxWait.Visible = True
                                Dim bOneSaveWorked As Boolean = False


                                WriteToLog(msModuleName & "\" & "Writing Rows to Database", True)
                                ' ExtractDataFromWebPage has already copied every report row into
                                ' this table, so sending the browser to deposit and donation pages
                                ' inside the loop does not disturb the rows still to be processed.
                                For Each dr As DataRow In ReturnedDataSet.Tables(1).Rows
                                    Dim ID As Long = 0
                                    ' The report is requested by month, so it can contain days
                                    ' outside the requested range; those are skipped, and both
                                    ' ends of the range are inclusive.
                                    If dr("Entry_Date") >= dStartDate And dr("Entry_Date") <= dEndDate Then
                                        ' ID starts at 0 for each row and is later handed to the
                                        ' deposit and donation extractors as the
                                        ' tblAccountingSummary_ID that their rows are linked to.
                                        If SaveMyAccountingSummary(dr, ID) Then
                                            bOneSaveWorked = True

                                            If FetchMultipleDailyDeposits Then
                                                ' The row's Entry_Date selects which single day's
                                                ' deposit page is opened for this store.
                                                If GetToMultiDepositPage(lStoreID, dr("Entry_Date")) Then
                                                    If ExtractMultiDepositFromWebPage(ID) Then
                                                    End If
                                                End If
                                            End If

                                            ' Donations are fetched only when the caller asks
                                            ' for them. Their results, like the deposit results,
                                            ' do not affect the return value.
                                            If FetchDonations AndAlso GetToDonationPage(lStoreID, dr("Entry_Date")) Then
                                                If ExtractDonationsFromWebPage(ID) Then
                                                End If
                                            End If

                                        End If
                                    End If

                                Next
                                WriteToLog(msModuleName & "\" & "Writing Rows to Database Finished", True)
                                bRetVal = bOneSaveWorked
                            End If
                        End If
                    End If

                ' Unlike the accounting branch, every listed invoice is processed with no date
                ' check here, because the invoice list itself is requested for the start and end
                ' dates.
                Case WhatToFetch_e.Syvanix

                    WriteToLog("Fetching Martin Syvanix", True)

                    If GetToClearView2() Then
                        GroupBoxWait.Visible = True
                        Dim lStoreID As Long = 0
                        If GetMyInfo(WhatToFetch, ReturnedDataSet, IdOfCompany, dStartDate, dEndDate, lStoreID) Then
                            If ExtractDataFromWebPage(WhatToFetch, ReturnedDataSet, IdOfCompany, dStartDate, dEndDate) Then
                                Dim bOneSaveWorked As Boolean = False

                                WriteToLog(msModuleName & "\" & "Writing Rows to Database", True)
                                For Each dr As DataRow In ReturnedDataSet.Tables(1).Rows
                                    Dim ID As Long = 0
                                    ' A row counts as saved only when the header, the tax lines
                                    ' and the category details all succeed; a failure at any step
                                    ' skips the later steps for that row.
                                    If SaveMySyvanixInvoice(dr, ID) Then
                                        ' OnlyGetHST switches the tax step between a single HST
                                        ' line and separate GST and PST lines.
                                        If ExtractAndSaveTheRestOfSyvanixInvoice(dr, ID, OnlyGetHST) Then
                                            If ExtractAndSaveTheSyvanixInvoiceDetails(dr, ID) Then
                                                bOneSaveWorked = True
                                            End If
                                        End If
                                    End If


                                Next
                                WriteToLog(msModuleName & "\" & "Writing Rows to Database Finished", True)
                                bRetVal = bOneSaveWorked
                            End If
                        End If
                    End If
                ' Reads the store drop-down on the monthly report page and saves one company per
                ' non-blank option; each option's text is expected to be a number, a dash and a
                ' name.
                Case WhatToFetch_e.Companies_e

                    If GetToClearView2() Then
                        GroupBoxWait.Visible = True
                        WebBrowser1.Navigate("https://www.qssweb.com/clearview/reports/monthlyAcct.aspx")
                        ' If the page never completes, the loop is skipped and the method returns
                        ' False for this branch.
                        If WaitForPageToComplete(WebBrowser1, "monthlyAcct", False, 10, "YGFRE#@WSFG*IKH&&") Then
                            Dim StoreTable As HtmlElement
                            StoreTable = WebBrowser1.Document.GetElementById("store")
                            For Each oStore As HtmlElement In StoreTable.Children
                                Dim sStore As String
                                sStore = oStore.OuterText
                                If sStore.Trim <> "" Then
                                    ' InStr is 1-based, so for the text "12 - Main" it returns 4.
                                    ' Substring(0, 3) gives "12 ", trimmed to "12", and
                                    ' Substring(4) gives " Main", trimmed to "Main". With no dash
                                    ' InStr gives 0, Substring(0, -1) throws, and the outer Catch
                                    ' ends the whole loop.
                                    Dim iPosition As Integer = InStr(sStore, "-")
                                    Dim ct As Company_Struc
                                    ct = Nothing
                                    ' The key is the current row count of tblCompanies plus one,
                                    ' recomputed for each option, so each new key depends on every
                                    ' earlier save having added exactly one row.
                                    ct.Unique_Number = RecordCountOfTable("tblCompanies") + 1
                                    ct.Reference_Number = sStore.Substring(0, iPosition - 1).Trim
                                    ct.Company_Name = sStore.Substring(iPosition).Trim
                                    ' The untrimmed option text is kept as the site name;
                                    ' GetMyInfo later finds the store again by comparing this
                                    ' saved name with the drop-down's option texts.
                                    ct.Clearview_Name = sStore

                                    If SaveMyCompany(ct) Then
                                        ' One successful company save is enough for True; later
                                        ' failures do not reset it.
                                        bRetVal = True
                                    End If
                                End If
                            Next
                        End If
                    End If
            End Select

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheForm", ex.Message, Erl)
        Finally
            ' Runs even after an exception, so the cursor and wait panel never stay in their busy
            ' state.
            Me.Cursor = Cursors.Default
            GroupBoxWait.Visible = False
        End Try
        ' Close raises FormClosing, which saves the position and disposes the browser and the
        ' form; only the local result is used after this point.
        Me.Close()
        Return bRetVal
    End Function
    ''' <summary>
    ''' Opens the invoice edit page keyed by the row's RowID and copies the tax amounts into the
    ''' same DataRow, which is a reference type, so the caller's table sees them. It then saves one
    ''' detail line per tax category. Returns True when any of those detail saves succeeds. ID must
    ''' be positive; otherwise nothing happens and False is returned.
    ''' </summary>
    Private Function ExtractAndSaveTheRestOfSyvanixInvoice(ByRef dr As DataRow, ByRef ID As Long, Optional OnlyGetHST As Boolean = False) As Boolean
        Dim bRetVal As Boolean = False
        Try
            If ID > 0 Then
                Dim lRowID As Long
                lRowID = dr("RowID")
                WebBrowser1.Navigate("https://www.qssweb.com/clearview/inventory/invCreate.aspx?updMode=UPD&pInvKey=" & lRowID)
                If WaitForPageToComplete(WebBrowser1, "invCreate.aspx", False, 10, "YGFRE#@WSFG*IKH&&") Then

                    Dim sStatus As String = ReturnNothingIfNull(dr("Status"))

                    ' Status is matched by substring in either language, so any status containing
                    ' OPEN or OUV takes the input-field path, where amounts are read from the
                    ' Value attribute.
                    If sStatus.ToUpper.Contains("OPEN") Or sStatus.ToUpper.Contains("OUV") Then

                        ' The first tax field is stored as HST when OnlyGetHST is set and as GST
                        ' otherwise; PST comes from the third tax field.
                        If OnlyGetHST Then
                            'HST ONLY
                            dr("HST") = MakeZeroIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_Tax1").GetAttribute("Value"), "")

                        Else
                            dr("GST") = MakeZeroIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_Tax1").GetAttribute("Value"), "")
                            dr("PST") = MakeZeroIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_Tax3").GetAttribute("Value"), "")
                        End If
                    Else

                        'Special Case: This invoice is already been put away, and Clearview displays this invoice's numbers 
                        'differently than a non-put away invoice.
                        If OnlyGetHST Then
                            dr("HST") = MakeZeroIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_tdTax1").OuterText, "")
                        Else
                            dr("GST") = MakeZeroIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_tdTax1").OuterText, "")
                            dr("PST") = MakeZeroIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_tdTax3").OuterText, "")
                        End If
                    End If

                    ' For each tax category, the detail ID already stored for this invoice and
                    ' category is looked up first and passed to the save with the amount; bRetVal
                    ' becomes True if any single save succeeds.
                    Dim lExistingDetailID As Long = 0
                    Dim sCon As String = ""
                    If OnlyGetHST Then
                        '[HST] #1
                        '=======
                        sCon = sCon & " SELECT tblSyvanixInvoicesDetails.ID "
                        sCon = sCon & " FROM tblSyvanixInvoicesDetails "
                        ' The category is HST in both languages, while GST and PST become TPS and
                        ' TVQ whenever gsLangage is not English.
                        sCon = sCon & " WHERE (((tblSyvanixInvoicesDetails.tblSyvanixInvoices_ID)=" & ID & ") AND ((tblSyvanixInvoicesDetails.Category)='" & IIf(gsLangage = "English", "HST", "HST") & "')); "
                        lExistingDetailID = GetIDFromSelectStatement(sCon)
                        If SaveMySyvanixInvoiceDetails(ID, IIf(gsLangage = "English", "HST", "HST"), MakeZeroIfNull(dr("HST"), ""), lExistingDetailID) Then
                            bRetVal = True
                        End If
                    Else
                        '[GST] #1
                        '=======
                        sCon = sCon & " SELECT tblSyvanixInvoicesDetails.ID "
                        sCon = sCon & " FROM tblSyvanixInvoicesDetails "
                        ' The same three-step pattern as the HST case is followed: build the
                        ' lookup, fetch the existing detail ID, then save with that ID.
                        sCon = sCon & " WHERE (((tblSyvanixInvoicesDetails.tblSyvanixInvoices_ID)=" & ID & ") AND ((tblSyvanixInvoicesDetails.Category)='" & IIf(gsLangage = "English", "GST", "TPS") & "')); "
                        lExistingDetailID = GetIDFromSelectStatement(sCon)
                        If SaveMySyvanixInvoiceDetails(ID, IIf(gsLangage = "English", "GST", "TPS"), MakeZeroIfNull(dr("GST"), ""), lExistingDetailID) Then
                            bRetVal = True
                        End If

                        '[PST/TVQ] #1
                        '=============
                        sCon = ""
                        sCon = sCon & " SELECT tblSyvanixInvoicesDetails.ID "
                        sCon = sCon & " FROM tblSyvanixInvoicesDetails "
                        sCon = sCon & " WHERE (((tblSyvanixInvoicesDetails.tblSyvanixInvoices_ID)=" & ID & ") AND ((tblSyvanixInvoicesDetails.Category)='" & IIf(gsLangage = "English", "PST", "TVQ") & "')); "
                        lExistingDetailID = GetIDFromSelectStatement(sCon)
                        If SaveMySyvanixInvoiceDetails(ID, IIf(gsLangage = "English", "PST", "TVQ"), MakeZeroIfNull(dr("PST"), ""), lExistingDetailID) Then
                            bRetVal = True
                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ExtractTheRestOfSyvanixInvoice", ex.Message, Erl)
        End Try
        Return bRetVal
    End Function
    ''' <summary>
    ''' Reads the invoice's category value table and saves one detail per row whose second cell
    ''' shows a dollar amount, using the first cell as the category name. Rows with fewer than two
    ''' cells, or with no "$" sign, are skipped. Returns True if any detail saved, and False when ID
    ''' is not positive.
    ''' </summary>
    Private Function ExtractAndSaveTheSyvanixInvoiceDetails(ByRef dr As DataRow, ByRef ID As Long) As Boolean
        Dim bRetVal As Boolean = False
        Try
            If ID > 0 Then
                Dim lRowID As Long
                lRowID = dr("RowID")
                Dim lSyvanixInvoice_ID As Long
                ' The existing-detail lookup below filters on the ID parameter, while the save is
                ' given this row's own ID column.
                lSyvanixInvoice_ID = dr("ID")

                ' https://www.qssweb.com/clearview/inventory/invCatValueDisp.aspx?pInvoiceKey=...Id number from above
                WebBrowser1.Navigate("https://www.qssweb.com/clearview/inventory/invCatValueDisp.aspx?pInvoiceKey=" & lRowID)
                If WaitForPageToComplete(WebBrowser1, "invCatValueDisp.aspx", False, 10, "YGFRE#@WSFG*IKH&&") Then

                    Dim tRowsTable As HtmlElement
                    tRowsTable = WebBrowser1.Document.GetElementById("ctl00_wa_tblcat")

                    For Each tRows As HtmlElement In tRowsTable.GetElementsByTagName("tr")
                        If tRows.GetElementsByTagName("td").Count > 1 Then
                            If tRows.GetElementsByTagName("td")(1).OuterText.Contains("$") Then

                                Dim sCategory As String = tRows.GetElementsByTagName("td")(0).OuterText
                                ' Currency symbols, commas, dots and spaces are stripped and the
                                ' result is divided by 100. For example, "$1,234.56" becomes
                                ' "123456" and then 1234.56. This relies on the cell showing
                                ' exactly two decimals: "$12" would become 0.12.
                                Dim dValue As Double = MakeZeroIfNull(tRows.GetElementsByTagName("td")(1).OuterText.Replace("$", "").Replace(",", "").Replace(".", "").Replace(" ", ""), "")
                                dValue = dValue / 100

                                Dim lExistingDetailID As Long = 0
                                Dim sCon As String = ""
                                sCon = sCon & " SELECT tblSyvanixInvoicesDetails.ID "
                                sCon = sCon & " FROM tblSyvanixInvoicesDetails "
                                ' Single quotes in the category text are doubled so the name fits
                                ' inside the SQL string literal.
                                sCon = sCon & " WHERE (((tblSyvanixInvoicesDetails.tblSyvanixInvoices_ID)=" & ID & ") AND ((tblSyvanixInvoicesDetails.Category)='" & Replace(sCategory, "'", "''") & "')); "
                                lExistingDetailID = GetIDFromSelectStatement(sCon)
                                If SaveMySyvanixInvoiceDetails(lSyvanixInvoice_ID, sCategory, dValue, lExistingDetailID) Then
                                    bRetVal = True
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ExtractTheRestOfSyvanixInvoice", ex.Message, Erl)
        End Try
        Return bRetVal
    End Function
    ''' <summary>
    ''' Loads the daily summary page first and, only once it completes, the deposit page for the
    ''' given store and day. The date is sent as eight yyyyMMdd digits, with isLive=1. Returns True
    ''' only when the deposit page finishes loading; after any failure the browser stays wherever it
    ''' stopped.
    ''' </summary>
    Private Function GetToMultiDepositPage(StoreNumber As Long, EntryDate As Date) As Boolean
        Dim bRetVal As Boolean = False
        Try
            WriteToLog(msModuleName & "\" & "GetToMultiDepositPage", True)
            'https://www.qssweb.com/clearview/daily/sumGenDeposit.aspx?store=2403&date=20240731&isLive=1
            Dim sDate As String = Format(EntryDate, "yyyyMMdd")

            Dim oUri As New Uri("https://www.qssweb.com/clearview/daily/sumGen.aspx")
            WebBrowser1.Navigate(oUri)
            If WaitForPageToComplete(WebBrowser1, "sumGen.aspx", False, 10, "YGFRE#@WSFG*IKH&&") Then

                ' StoreNumber is the option value taken from the report drop-down by GetMyInfo,
                ' not a database key.
                oUri = New Uri("https://www.qssweb.com/clearview/daily/sumGenDeposit.aspx?store=" & StoreNumber & "&date=" & sDate & "&isLive=1")
                WebBrowser1.Navigate(oUri)
                If WaitForPageToComplete(WebBrowser1, "sumGenDeposit.aspx", False, 10, "YGFRE#@WSFG*IKH&&") Then

                    bRetVal = True

                End If
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "GetToMultiDepositPage", ex.Message, Erl)
        End Try
        Return bRetVal
    End Function
    ''' <summary>
    ''' Requests the donation list for a single day by passing the same eight-digit date as both
    ''' start and end; True only when that page completes.
    ''' </summary>
    Private Function GetToDonationPage(StoreNumber As Long, EntryDate As Date) As Boolean
        Dim bRetVal As Boolean = False
        Try
            WriteToLog(msModuleName & "\" & "GetToDonationPage", True)
            'https://www.qssweb.com/clearview/daily/rebateList.aspx?stdDateStart=20240510&stdDateEnd=20240510&store=2404

            Dim sDate As String = Format(EntryDate, "yyyyMMdd")

            WebBrowser1.Navigate("https://www.qssweb.com/clearview/daily/rebateList.aspx?stdDateStart=" & sDate & "&stdDateEnd=" & sDate & "&store=" & StoreNumber & "")
            If WaitForPageToComplete(WebBrowser1, "rebateList.aspx", False, 10, "YGFRE#@WSFG*IKH&&") Then

                bRetVal = True

            End If


        Catch ex As Exception
            WriteToErrorLog(msModuleName, "GetToDonationPage", ex.Message, Erl)
        End Try
        Return bRetVal
    End Function
    ''' <summary>
    ''' Reads the deposit table already loaded in the browser. It goes from row 1 (row 0 is the
    ''' header) up to the last row, or to the first row whose first cell contains TOTA. Each row
    ''' becomes one deposit saved from fixed cells: 1 sequence, 2 cash, 3 foreign cash, 4 total, 5
    ''' bag label, 6 preparer. Returns True whenever the loop finishes without an exception, even if
    ''' no deposit saved.
    ''' </summary>
    Private Function ExtractMultiDepositFromWebPage(tblAccountingSummary_ID As Long) As Boolean
        Dim bRetVal As Boolean = False
        Try
            WriteToLog(msModuleName & "\" & "ExtractMultiDepositFromWebPage", True)

            ' Count - 1 is the last row index; with 6 tr elements, rows 1 to 5 are visited.
            Dim iTotalNumberOfRows As Integer = WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Count - 1
            For iRowCtr As Integer = 1 To iTotalNumberOfRows
                WriteToLog("Extracting row " & iRowCtr, False)
                If IReachedTheEnd(WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(0).OuterText) Then Exit For

                Dim oDeposit As AccountingSummaryDeposit_struc
                ' Resetting to Nothing clears every field of the structure so values from the
                ' previous row cannot carry over.
                oDeposit = Nothing

                oDeposit.tblAccountingSummary_ID = tblAccountingSummary_ID
                oDeposit.SequenceNumber = MakeZeroIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(1).OuterText)
                oDeposit.Cash = ConvertToDouble(WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(2).OuterText)
                oDeposit.ForeignCash = ConvertToDouble(WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(3).OuterText)
                oDeposit.Total = ConvertToDouble(WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(4).OuterText)
                oDeposit.BagLabelCode = MakeBlankIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(5).OuterText, "")
                oDeposit.PreparedBy = MakeBlankIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(6).OuterText, "")

                If SaveMyAccountingSummaryDeposit(oDeposit) Then
                    bRetVal = True
                End If
            Next
            WriteToLog("Adding DataTable to DataSet", False)


            bRetVal = True
            WriteToLog(msModuleName & "\" & "ExtractMultiDepositFromWebPage Finished", True)


        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ExtractMultiDepositFromWebPage", ex.Message, Erl)
        End Try
        Return bRetVal
    End Function
    ''' <summary>
    ''' Reads the donation table already loaded in the browser, starting at row 3, because row 2
    ''' carries the column titles. Columns are located by English or French words rather than by
    ''' fixed position. As with deposits, reaching the end without an exception returns True
    ''' whatever was saved.
    ''' </summary>
    Private Function ExtractDonationsFromWebPage(tblAccountingSummary_ID As Long) As Boolean
        Dim bRetVal As Boolean = False
        Try
            WriteToLog(msModuleName & "\" & "ExtractDonationsFromWebPage", True)


            Dim iTotalNumberOfRows As Integer = WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Count - 1
            For iRowCtr As Integer = 3 To iTotalNumberOfRows
                WriteToLog("Extracting row " & iRowCtr, False)
                ' The loop stops at the first totals row, which is detected by TOTA in its first
                ' cell.
                If IReachedTheEnd(WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(0).OuterText) Then Exit For

                Dim DescriptionIndex As Integer = -1
                Dim CashierIndex As Integer = -1
                Dim CashNumberIndex As Integer = -1
                Dim TotalIndex As Integer = -1
                ' The header row is rescanned for every data row. When several titles contain the
                ' same word, the rightmost one wins because later matches overwrite earlier ones.
                ' A column that matches nothing keeps the index -1.
                For IndexCtr As Integer = 0 To WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(2).GetElementsByTagName("td").Count - 1
                    Dim sIndexText As String = WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(2).GetElementsByTagName("td").Item(IndexCtr).OuterText
                    If sIndexText.ToUpper.Contains("DESCRIP") Then DescriptionIndex = IndexCtr
                    ' CASH or CAISSIER marks the cashier column, while REGIST or CAISSE marks the
                    ' register number column below.
                    If sIndexText.ToUpper.Contains("CASH") Or sIndexText.ToUpper.Contains("CAISSIER") Then CashierIndex = IndexCtr
                    If sIndexText.ToUpper.Contains("REGIST") Or sIndexText.ToUpper.Contains("CAISSE") Then CashNumberIndex = IndexCtr
                    If sIndexText.ToUpper.Contains("TOTAL") Then TotalIndex = IndexCtr
                Next

                Dim oDonation As AccountingSummaryDonation_struc
                oDonation = Nothing

                oDonation.tblAccountingSummary_ID = tblAccountingSummary_ID
                oDonation.Description = MakeBlankIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(DescriptionIndex).OuterText, "")
                oDonation.Cashier = MakeBlankIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(CashierIndex).OuterText, "")
                oDonation.CashNumber = MakeZeroIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(CashNumberIndex).OuterText, "")
                oDonation.Total = ConvertToDouble(WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(TotalIndex).OuterText)

                If SaveMyAccountingSummaryDonation(oDonation) Then
                    bRetVal = True
                End If
            Next
            WriteToLog("Adding DataTable to DataSet", False)


            bRetVal = True
            WriteToLog(msModuleName & "\" & "ExtractDonationsFromWebPage Finished", True)


        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ExtractDonationsFromWebPage", ex.Message, Erl)
        End Try
        Return bRetVal
    End Function
    ''' <summary>
    ''' Marks a totals row: any text containing TOTA once upper-cased ends the row loops. A Nothing
    ''' argument makes ToString throw, which is swallowed and reported as False.
    ''' </summary>
    Private Function IReachedTheEnd(oObject As Object) As Boolean
        Dim bRetVal As Boolean = False
        Try
            If oObject.ToString.ToUpper.Contains("TOTA") Then bRetVal = True
        Catch ex As Exception
        End Try
        Return bRetVal
    End Function
    ''' <summary>
    ''' Finds the company row whose ID equals IdOfCompany and navigates to that company's filtered
    ''' report: the monthly accounting report or the invoice list. The store is resolved by matching
    ''' the company's saved name against a drop-down's option texts and taking that option's value.
    ''' StoreNumber is set only in the accounting branch. Returns True when the final page loads; an
    ''' empty table or no matching ID leaves it False.
    ''' </summary>
    Private Function GetMyInfo(ByRef WhatToFetch As WhatToFetch_e, ByRef ReturnedDataSet As DataSet, ByVal IdOfCompany As Long, ByVal dStartDate As Date, ByVal dEndDate As Date, ByRef StoreNumber As Long) As Boolean
        Dim bRetVal As Boolean = False
        Try
            GroupBoxWait.Visible = True
            If ReturnedDataSet.Tables("Companies").Rows.Count > 0 Then
                For Each dr As DataRow In ReturnedDataSet.Tables("Companies").Rows
                    If dr("ID") = IdOfCompany Then
50:                     Dim ClearviewName As String = DatabaseToForm(dr("Clearview_Name"), DataTypeToReturn.String_e)
55:                     Select Case WhatToFetch
                            Case WhatToFetch_e.AccountingSummary
                                WriteToLog("GetMyInfo AccountingSummary", True)
60:                             Dim sStartDate As String = Format(dStartDate, "yyyyMMdd")
70:                             Dim sEndDate As String = Format(dEndDate, "yyyyMMdd")
                                ' The monthly page is loaded first so its store drop-down can be
                                ' read before the filtered address is built.
                                WebBrowser1.Navigate("https://www.qssweb.com/clearview/reports/monthlyAcct.aspx?timeframe=M")
80:                             If WaitForPageToComplete(WebBrowser1, "monthlyAcct.aspx", False, 10, "YGFRE#@WSFG*IKH&&") Then
                                    ' Only a positive store value lets the branch continue to the
                                    ' filtered report.
                                    Dim iStoreNumber As Single

                                    iStoreNumber = MakeZeroIfNull(IndexValueFromOuterText("store", ClearviewName), "")
100:                                If iStoreNumber > 0 Then
                                        StoreNumber = iStoreNumber
110:                                    Dim oUri As New Uri("https://www.qssweb.com/clearview/reports/monthlyAcct.aspx?stdDateStart=" & sStartDate & "&stdDateEnd=" & sEndDate & "&storeArea=&store=" & iStoreNumber & "&timeframe=M&year=" & Format(dEndDate, "yyyy") & "&week_ending=&month=" & Format(dEndDate, "MM") & "&accPeriod=")
                                        ' The address carries the start and end dates as yyyyMMdd,
                                        ' the store value, timeframe M, and the year and two-digit
                                        ' month of dEndDate, so the month shown is the end date's
                                        ' month.
                                        WebBrowser1.Navigate(oUri)
140:                                    If WaitForPageToComplete(WebBrowser1, "monthlyAcct.aspx", False, 10, "YGFRE#@WSFG*IKH&&") Then
150:                                        bRetVal = True
                                        End If
                                    End If
                                End If
                            ' Loads the invoice query page so both the store and the supplier
                            ' drop-downs can be read before the invoice list is requested.
                            Case WhatToFetch_e.Syvanix
                                WriteToLog("GetMyInfo / Case WhatToFetch_e.Syvanix", True)
                                WriteToLog("Navigating to https://www.qssweb.com/clearview/inventory/invQuery.aspx", True)
                                WebBrowser1.Navigate("https://www.qssweb.com/clearview/inventory/invQuery.aspx")

                                If WaitForPageToComplete(WebBrowser1, "invQuery.aspx", False, 10, "YGFRE#@WSFG*IKH&&") Then

                                    Dim iStoreNumber As Single
                                    Dim iSupplierIndex As Single
                                    iStoreNumber = MakeZeroIfNull(IndexValueFromOuterText("ctl00_wa_dstStore", ClearviewName), "")
                                    ' The supplier option is found by a fixed display text; its
                                    ' value becomes the dstSupName filter in the list address.
                                    iSupplierIndex = MakeZeroIfNull(IndexValueFromOuterText("ctl00_wa_dstSupName", "Martin-Syvanix"), "")

160:                                If iStoreNumber > 0 Then
                                        ' CInt rounds the Single to a whole number, so the address
                                        ' carries integer text.
                                        Dim sStoreNumber As String = CStr(CInt(iStoreNumber))
                                        Dim sStartDate As String = Format(dStartDate, "yyyyMMdd")
                                        ' This second format gives the abbreviated weekday,
                                        ' abbreviated month, two-digit day and four-digit year,
                                        ' taken from the current culture. It fills the _text
                                        ' parameters and the FilterString.
                                        Dim sStartDate2 As String = Format(dStartDate, "ddd MMM dd yyyy")

                                        Dim sEndDate As String = Format(dEndDate, "yyyyMMdd")
                                        Dim sEndDate2 As String = Format(dEndDate, "ddd MMM dd yyyy")

                                        ' InvDate and InvdateTo carry the eight-digit dates,
                                        ' dstStore and store the store value, and dstSupName the
                                        ' supplier value; the received-date fields stay empty.
                                        ' FilterString joins its two parts with a tilde and
                                        ' encodes spaces and colons as %20 and %3A.
                                        Dim oUri As New Uri("https://www.qssweb.com/clearview/inventory/invList.aspx?InvDate=" & sStartDate & "&recDate=&InvdateTo=" & sEndDate & "&recDateTo=&sortOpt=1&dstSupName=" & iSupplierIndex.ToString & "&dstStore=" & sStoreNumber & "&store=" & sStoreNumber & "&InvDate_text=" & sStartDate2 & "&InvdateTo_text=" & sEndDate2 & "&FilterString=Invoice%20From%20Date%3A" & sStartDate2 & "~Invoice%20To%20Date%3A" & sEndDate2 & "")

                                        WriteToLog("Navigating to " & oUri.ToString, True)
                                        WebBrowser1.Navigate(oUri)

                                        If WaitForPageToComplete(WebBrowser1, "invList.aspx", False, 10, "YGFRE#@WSFG*IKH&&") Then
170:                                        bRetVal = True
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                Next
            End If
        Catch ex As Exception
            ' Erl reports the most recent numeric label passed in this method (50 through 170), so
            ' the log shows which step failed; in methods without numeric labels it reports 0.
            WriteToErrorLog(msModuleName, "GetMyInfo", ex.Message, Erl)
        Finally
            GroupBoxWait.Visible = False
        End Try
        Return bRetVal
    End Function
    ''' <summary>
    ''' Builds a new DataTable for the chosen kind from the page the browser currently shows and
    ''' appends it to ReturnedDataSet. Returns True when the table was prepared and the rows read
    ''' without an exception, however many rows there were. If EntriesToDataTable fails, an error is
    ''' logged and nothing is added.
    ''' </summary>
    Private Function ExtractDataFromWebPage(ByRef WhatToFetch As WhatToFetch_e, ByRef ReturnedDataSet As DataSet, ByVal IdOfCompany As Long, ByVal dStartDate As Date, ByVal dEndDate As Date) As Boolean
        Dim bRetVal As Boolean = False
        Try
            GroupBoxWait.Visible = True
            WriteToLog(msModuleName & "\" & "ExtractDataFromWebPage", True)
            Dim dt As New DataTable
            Dim sTableName As String = ""
            Select Case WhatToFetch
                Case WhatToFetch_e.AccountingSummary
                    sTableName = "tblAccountingSummary"
                Case WhatToFetch_e.Syvanix
                    sTableName = "tblSyvanixInvoices"
            End Select
            If EntriesToDataTable(dt, sTableName, 0) Then
                Select Case WhatToFetch
                    Case WhatToFetch_e.AccountingSummary
                        WriteToLog("AccountingSummary", True)

                        ' Rows 1 to Count - 2 are read: index 0 is the header and the last row is
                        ' left out. With 33 tr elements, that means rows 1 through 31.
                        Dim iTotalNumberOfRows As Integer = WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Count - 2
                        For iRowCtr As Integer = 1 To iTotalNumberOfRows
                            WriteToLog("Extracting row " & iRowCtr, False)
                            Dim dr As DataRow
                            dr = dt.NewRow
                            dr("tblCompanies_ID") = IdOfCompany
                            ' Import_Date records the moment each row was built, not the report
                            ' date.
                            dr("Import_Date") = Now

                            Dim tRowTable As HtmlElement
                            tRowTable = WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(iRowCtr)

                            ' The first cell is the day; the parsed value is what LoadTheForm
                            ' later compares with the requested range.
                            dr("Entry_Date") = DateFromClearView(tRowTable.GetElementsByTagName("td").Item(0).OuterText)

                            ' Each field asks MyColumnIndex for its cell, which rescans the header
                            ' row on every call: 31 header scans for each data row.
                            dr("Sales_Net") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Net", "Sales"}, {"Vente", "nettes"})).OuterText)
                            dr("Sales_Product") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Product", "Sales"}, {"Ventes", "produits"})).OuterText)
                            ' The trailing space in the French first word means that word must be
                            ' followed by a space in the header text.
                            dr("Sales_Non_Product") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Non-Product", "Sales"}, {"Ventes ", "alimentaires"})).OuterText)
                            dr("HST") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"HST"}, {"HST"})).OuterText)
                            dr("GST") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"GST"}, {"GST"})).OuterText)
                            dr("TVQ") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"TVQ"}, {"TVQ"})).OuterText)
                            dr("CountedCash") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Counted", "Cash"}, {"Espèces", "comptées"})).OuterText)
                            dr("ForeignCash") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Foreign", "Cash"}, {"devise", "étrangère"})).OuterText)
                            dr("Sales_Total") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Montant", "total"}, {"Total", "Cash"})).OuterText)

                            dr("Sales_Interac") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Interac"}, {"Interac"})).OuterText)
                            dr("Flash") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Flash"}, {"Flash"})).OuterText)
                            ' A one-word search takes the first header, left to right, that
                            ' contains the word. The multi-word searches further down must find
                            ' every word in one header.
                            dr("Sales_Visa") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Visa"}, {"Visa"})).OuterText)
                            dr("Sales_MasterCard") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Mastercard"}, {"Mastercard"})).OuterText)
                            dr("Sales_Amex") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"AMEX"}, {"AMEX"})).OuterText)
                            dr("JCB") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"JCB"}, {"JCB"})).OuterText)
                            dr("GiftCertificate") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Gift", "Certificate"}, {"Chèque", "cadeau"})).OuterText)
                            dr("Sales_Gift_Card") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Carte", "cadeau"}, {"Gift", "Card"})).OuterText)
                            dr("OtherPayments") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Other", "Payment"}, {"Autres", "paiements"})).OuterText)

                            dr("Sales_Visa_Mobile") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Visa", "Mobile"}, {"Visa", "Mobile"})).OuterText)
                            dr("Sales_MasterCard_Mobile") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Mastercard", "Mobile"}, {"Mastercard", "Mobile"})).OuterText)
                            dr("Sales_Amex_Mobile") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"AMEX", "Mobile"}, {"AMEX", "Mobile"})).OuterText)
                            dr("McDelivery") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"McDelivery"}, {"McLivraison"})).OuterText)
                            dr("Uber") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Uber"}, {"Uber"})).OuterText)

                            dr("SkipTheDishes") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Skip"}, {"Skip"})).OuterText)
                            dr("OtherCreditSales") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Other", "Credit", "Sales"}, {"Autres", "ventes", "crédit"})).OuterText)
                            dr("Sales_Gift_Card_Other") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Carte", "cadeau", "Autre"}, {"Gift", "Card", "Other"})).OuterText)
                            dr("Donation") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Autres", "reçus", "chargement"}, {"Autres", "reçus", "chargement"})).OuterText)
                            dr("Deposit") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Deposit"}, {"Dépôt"})).OuterText)
                            dr("OverShort") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Over", "Short"}, {"Excédent", "déficit"})).OuterText)
                            dr("UberRefund") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Uber", "REFUND"}, {"Uber", "Remboursements"})).OuterText)
                            ' These two values come from fixed positions 27 and 28 rather than a
                            ' header search, so a change in column order shifts what they read.
                            dr("DoorDash") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(27).OuterText)
                            dr("DoorDashCredit") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(28).OuterText)
                            dr("InteracMobile") = ConvertToDouble(tRowTable.GetElementsByTagName("td").Item(MyColumnIndex({"Interac", "Mobile"}, {"Interac", "Mobile"})).OuterText)

                            dt.Rows.Add(dr)
                        Next

                        WriteToLog("Adding DataTable to DataSet", False)
                        ' The table is appended, so after the call LoadTheForm finds it at
                        ' Tables(1) behind the Companies table.
                        ReturnedDataSet.Tables.Add(dt)

                    Case WhatToFetch_e.Syvanix
                        WriteToLog("Syvanix", True)

                        'loop through rows of the data
                        Dim iTotalNumberOfRows As Integer = WebBrowser1.Document.GetElementById("ctl00_wa_gvList").GetElementsByTagName("tr").Count - 2
                        ' The same Count - 2 range as the accounting report applies: the header
                        ' row and the last row of the grid are excluded.
                        For iRowCtr As Integer = 1 To iTotalNumberOfRows
                            WriteToLog("Extracting row " & iRowCtr, False)
                            Dim dr As DataRow
                            dr = dt.NewRow
                            dr("tblCompanies_ID") = IdOfCompany
                            dr("Export_Date") = Now

                            'https://qssweb.com/clearview/inventory/invCreate.aspx?updMode=UPD&pInvKey=1157793
                            Dim sRowID As String = MakeBlankIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_gvList").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(6).InnerHtml, "")

                            If sRowID <> "" Then
                                ' InStr is 1-based, so its result equals the zero-based index just
                                ' after "(". For markup "x(123)", "(" is found at 2 and ")" at 6,
                                ' and Substring(2, 6 - 3) yields "123". RowID keys the invoice
                                ' edit and category pages.
                                Dim iOpenPos As Integer = InStr(sRowID, "(")
                                Dim iClosePos As Integer = InStr(iOpenPos, sRowID, ")")
                                Dim s1 As String = sRowID.Substring(iOpenPos, iClosePos - (iOpenPos + 1))
                                dr("RowID") = MakeZeroIfNull(s1, "")
                            End If

                            ' Fixed grid cells are used: 0 is the invoice number, 3 the date text
                            ' and 5 the status.
                            dr("InvoiceNumber") = MakeBlankIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_gvList").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(0).OuterText, "")
                            dr("InvoiceDateText") = MakeBlankIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_gvList").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(3).OuterText, "")
                            ' The date is parsed from the text just stored, so InvoiceDateText and
                            ' InvoiceDate always come from the same cell.
                            dr("InvoiceDate") = ReturnDateFromText(dr("InvoiceDateText"))
                            dr("Status") = MakeBlankIfNull(WebBrowser1.Document.GetElementById("ctl00_wa_gvList").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(5).OuterText, "")
                            ' The same cell 6 serves twice: its markup holds the invoice key in
                            ' parentheses and its visible text is the total.
                            dr("InvoiceTotal") = ConvertToDouble(WebBrowser1.Document.GetElementById("ctl00_wa_gvList").GetElementsByTagName("tr").Item(iRowCtr).GetElementsByTagName("td").Item(6).OuterText)
                            dt.Rows.Add(dr)
                        Next
                        WriteToLog("Adding DataTable to DataSet", False)
                        ReturnedDataSet.Tables.Add(dt)
                End Select

                ' Reached after either branch, and also for any other WhatToFetch value, in which
                ' case no table is added.
                bRetVal = True
                WriteToLog(msModuleName & "\" & "ExtractDataFromWebPage Finished", True)
            Else
                WriteToErrorLog(msModuleName, "ExtractDataFromWebPage", "Failed to put Entries To DataTable", 0)
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ExtractDataFromWebPage", ex.Message, Erl)
        Finally
            GroupBoxWait.Visible = False
        End Try
        Return bRetVal
    End Function
    ''' <summary>
    ''' Finds the header cell in row 0 of the standard report table that matches the first word
    ''' list, or else the second, checking each cell in turn. It returns that cell's index plus one.
    ''' The parameter names do not restrict the language: callers put English or French words in
    ''' either list.
    ''' </summary>
    Private Function MyColumnIndex(FrenchWordsToLookFor() As String, EnglishWordsToLookFor() As String) As Integer
        Dim iRetVal As Integer = 0
        Try
            Dim oRows As HtmlElement = WebBrowser1.Document.GetElementById("ctl00_wa_tblStdReport").GetElementsByTagName("tr").Item(0)
            For iIndex As Integer = 0 To oRows.GetElementsByTagName("td").Count - 1
                Dim iCheckingCounter As Integer = 0
                ' A one-word list matches any header containing the word. A longer list needs
                ' every word, in any order. Blank entries are skipped but still count towards
                ' Length, so a list containing a blank can only match through the other list.
                If FrenchWordsToLookFor.Length = 1 Then
                    If oRows.GetElementsByTagName("td").Item(iIndex).OuterText.ToUpper.Contains(FrenchWordsToLookFor(0).ToUpper) Then
                        iRetVal = iIndex
                        Exit For
                    End If
                Else
                    For Each sWord As String In FrenchWordsToLookFor
                        If sWord <> "" Then
                            If oRows.GetElementsByTagName("td").Item(iIndex).OuterText.ToUpper.Contains(sWord.ToUpper) Then
                                iCheckingCounter = iCheckingCounter + 1
                            End If
                        End If
                    Next
                    If iCheckingCounter = FrenchWordsToLookFor.Length Then '# of words looking for
                        iRetVal = iIndex
                        Exit For
                    End If
                End If

                ' The counter is reset so the second list is judged only on its own words.
                iCheckingCounter = 0
                If EnglishWordsToLookFor.Length = 1 Then
                    If oRows.GetElementsByTagName("td").Item(iIndex).OuterText.ToUpper.Contains(EnglishWordsToLookFor(0).ToUpper) Then
                        iRetVal = iIndex
                        Exit For
                    End If
                Else
                    For Each sWord As String In EnglishWordsToLookFor
                        If sWord <> "" Then
                            If oRows.GetElementsByTagName("td").Item(iIndex).OuterText.ToUpper.Contains(sWord.ToUpper) Then
                                iCheckingCounter = iCheckingCounter + 1
                            End If
                        End If
                    Next
                    If iCheckingCounter = EnglishWordsToLookFor.Length Then '# of words looking for
                        iRetVal = iIndex
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "MyColumnIndex", ex.Message, Erl)
        End Try
        ' The +1 shifts to the next cell: a header at index 4 containing both NET and SALES gives
        ' 5, so the data row is read from its sixth cell. No match, or an exception, returns 1.
        Return iRetVal + 1
    End Function
    ''' <summary>
    ''' Searches the children of the element with id sID, normally a drop-down's options, for one
    ''' whose text equals sOuterText ignoring case, and returns its value attribute. Returns an
    ''' empty string when nothing matches. A missing element throws inside the loop; that is logged
    ''' and also yields an empty string.
    ''' </summary>
    Private Function IndexValueFromOuterText(sID As String, sOuterText As String) As String
        Dim sRetVal As String = ""
        Try
            For iIndex As Integer = 0 To WebBrowser1.Document.GetElementById(sID).Children.Count - 1
                Dim sValue = WebBrowser1.Document.GetElementById(sID).Children.Item(iIndex).OuterText
                ' Debug.Print only writes in debug builds; it shows each option text while tracing
                ' a failed match.
                Debug.Print(sValue)
                If sOuterText.ToUpper = sValue.ToUpper Then
                    ' sID is reused to carry the result out, after the element has been looked up
                    ' again for this child.
                    sID = WebBrowser1.Document.GetElementById(sID).Children.Item(iIndex).GetAttribute("value")
                    Return sID
                End If
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "IndexValueFromOuterText", ex.Message, Erl)
        End Try
        Return sRetVal
    End Function
    ''' <summary>
    ''' Signs in through the portal. It checks the stored settings, loads the portal, requests the
    ''' single sign-on page, and, when the sign-in page appears, fills in the username and password
    ''' and submits. Returns True only when the final wait for a report-site page succeeds. Fixed
    ''' two-second pauses separate the early navigations.
    ''' </summary>
    Private Function GetToClearView() As Boolean
        Dim bRetVal As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            GroupBoxWait.Visible = True

            Dim MyAns As Boolean = False
            Dim mess As String

            WriteToLog("Navigation to Clearview Starting", True)

            ' A blank setting only triggers the message and the settings form; the sign-in attempt
            ' then continues with whatever values are set afterwards.
            If gsClearViewSUserName.Trim = "" Or gsClearViewSPassword.Trim = "" Or gsClearViewURL.Trim = "" Then

                mess = "Please Configure the Settings for ClearView before trying to access ClearView"
                If gsLangage = "French" Then
                    mess = "Veuillez configurer les paramètres pour ClearView avant d'essayer d'accéder à ClearView"
                End If
                MsgBox(mess)
                frmClearViewSettings.LoadTheForm(Me)
            End If

            Me.Cursor = Cursors.WaitCursor

            Dim StatusMessage As String = "Navigating to McWeb..."
            If gsLangage = "French" Then
                StatusMessage = "Naviguer vers McWeb"
            End If
            SetStatus(StatusMessage, Nothing)
            WriteToLog("Navigating to https://www.mcweb.ca", True)
            WebBrowser1.Navigate("https://www.mcweb.ca")

            Wait(2) ' wait 2 seconds

            Me.Cursor = Cursors.WaitCursor

            If (WebBrowser1.Url IsNot Nothing) Then
                If WebBrowser1.Url.ToString.Contains("www.accessmcd.com/accessmcd") Or WebBrowser1.Url.ToString.Contains("atmcd.com") Then
                    MyAns = True
                End If
            End If
            Me.Cursor = Cursors.WaitCursor

            WebBrowser1.Navigate("https://www.qssweb.com/clearview/mcdsso/mcdsso.aspx")
            Wait(2)
            ' If the sign-in page does not appear, form filling is skipped and the method goes
            ' straight to waiting for the report site.
            If modWeb.WaitForPageToComplete(WebBrowser1, "gas.mcd.com", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then

                WriteToLog("Got to gas.mcd.com", True)

                SetStatus(StatusMessage, Nothing)

                WriteToLog("Loging on gas.mcd.com", True)

                ' The fields are filled by setting their Value attribute and the submit button is
                ' clicked through InvokeMember, so the credentials come from the global settings,
                ' not user typing.
                WebBrowser1.Document.GetElementById("UsernameInputTxt").SetAttribute("Value", gsClearViewSUserName)
                WebBrowser1.Document.GetElementById("PasswordInput").SetAttribute("Value", gsClearViewSPassword)
                WebBrowser1.Document.GetElementById("btnSubmit").InvokeMember("click")

                If gsLangage = "English" Then
                    StatusMessage = "Waiting for AccessMcd..."
                Else
                    StatusMessage = "En attente d'AccessMcd..."
                End If
                SetStatus(StatusMessage, Nothing)
                WriteToLog("Waiting to see accessmcd", True)


            End If
            Me.Cursor = Cursors.WaitCursor
            ' This final wait alone decides the result: reaching a report-site page gives True,
            ' otherwise the failure is logged.
            If modWeb.WaitForPageToComplete(WebBrowser1, "qssweb", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then

                WriteToLog("Go to qssweb", True)

                If gsLangage = "English" Then
                    StatusMessage = "On ClearView..."
                Else
                    StatusMessage = "Sur ClearView..."
                End If

                SetStatus(StatusMessage, Nothing)

                bRetVal = True
            Else
                WriteToLog("Failed to get to qssweb", True)
            End If

            Me.Cursor = Cursors.WaitCursor

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "GetToClearView", ex.Message, Erl)
        Finally
            Me.Cursor = Cursors.Default
            GroupBoxWait.Visible = False
        End Try
        Return bRetVal
    End Function
    ''' <summary>
    ''' Treats the session as active when the session form's label shows anything but "N/A";
    ''' otherwise it brings that form to the front and returns False.
    ''' </summary>
    Private Function AlreadySignedIn() As Boolean
        Dim bRetVal As Boolean = False
        Try
            If frmClearviewSession.lblSessionID.Text <> "N/A" Then
                bRetVal = True
                Return bRetVal
            Else
                frmClearviewSession.Show()
                frmClearviewSession.BringToFront()
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "AlreadySignedIn", ex.Message, Erl)
        End Try
        Return bRetVal
    End Function
    ''' <summary>
    ''' Signs in by loading the portal and submitting the stored credentials on the sign-in page. It
    ''' waits for the report site, handles one intermediate page, and follows the portal's link to
    ''' the single sign-on address. Returns True only when a report-site page finally loads; any
    ''' earlier failed wait returns False.
    ''' </summary>
    Private Function DoTheSignIn() As Boolean
        Dim bRetVal As Boolean = False
        Try
            Dim Message As String = ""
            WebBrowser1.Navigate("https://www.atmcd.com/")
            If modWeb.WaitForPageToComplete(WebBrowser1, "gas.mcd.com", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then
                WriteToLog("Got to gas.mcd.com", True)
                WriteToLog("Loging on gas.mcd.com", True)
                WebBrowser1.Document.GetElementById("UsernameInputTxt").SetAttribute("Value", gsClearViewSUserName)
                WebBrowser1.Document.GetElementById("PasswordInput").SetAttribute("Value", gsClearViewSPassword)
                WebBrowser1.Document.GetElementById("btnSubmit").InvokeMember("click")

                If gsLangage = "English" Then
                    Message = "Waiting for Access to Mcd..."
                Else
                    Message = "En attente d'Access a Mcd..."
                End If
                WriteToLog("Waiting to see accessmcd", True)
                SetStatus(Message, Nothing)

                ' After this wait and a further five seconds, if the browser is on a page whose
                ' address contains the text passed as this call's fifth argument, the
                ' KmsiCheckboxField box is checked and idBtn_Back clicked.
                If modWeb.WaitForPageToComplete(WebBrowser1, "qssweb", False, giSecondsToWaitForWebPage, "microsoftonline") Then
                    Wait(5)
                    If WebBrowser1.Url.ToString.Contains("microsoftonline") Then
                        SetStatus("Landed on Microsoftonline", Nothing)
                        WebBrowser1.Document.GetElementById("KmsiCheckboxField").SetAttribute("checked", "checked")
                        WebBrowser1.Document.GetElementById("idBtn_Back").InvokeMember("click")
                    End If

                    If modWeb.WaitForPageToComplete(WebBrowser1, "atmcd.com", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then


                        Dim element As HtmlElement
                        ' Every element in the document is scanned; each one whose href contains
                        ' the single sign-on address is clicked, so several matching links are all
                        ' clicked.
                        For Each element In WebBrowser1.Document.All
                            Dim Url As String = InternalURL(element)
                            If Url Is Nothing Then
                                'nothing
                            Else
                                If Url.Contains("https://www.qssweb.com/clearview/mcdsso/mcdsso.aspx") Then
                                    element.InvokeMember("click")
                                End If
                            End If
                        Next
                        Wait(5)
                        If modWeb.WaitForPageToComplete(WebBrowser1, "qssweb.com", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then
                            WriteToLog("we have reached qssweb.com", True)
                            bRetVal = True
                        Else
                            WriteToLog("failed to reach qssweb.com", True)
                        End If
                    End If

                End If

            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DoTheSignIn", ex.Message, Erl)
        End Try
        Return bRetVal
    End Function
    ''' <summary>
    ''' Returns the element's href attribute, or an empty string when reading it raises an
    ''' exception.
    ''' </summary>
    Private Function InternalURL(oObject As HtmlElement) As String
        Dim sRetVal As String = ""
        Try
            sRetVal = oObject.GetAttribute("href").ToString
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "InternalURL", ex.Message, Erl)
        End Try
        Return sRetVal
    End Function
    ''' <summary>
    ''' Returns True only when the user name, password and URL settings are all non-blank; otherwise
    ''' it shows the message in the current language, opens the settings form and returns False.
    ''' </summary>
    Private Function SettingsAreSet() As Boolean
        Dim bRetVal As Boolean = False
        Try
            If gsClearViewSUserName.Trim = "" Or gsClearViewSPassword.Trim = "" Or gsClearViewURL.Trim = "" Then

                Dim mess As String = "Please Configure the Settings for ClearView before trying to access ClearView"
                If gsLangage = "French" Then
                    mess = "Veuillez configurer les paramètres pour ClearView avant d'essayer d'accéder à ClearView"
                End If
                MsgBox(mess)
                frmClearViewSettings.LoadTheForm(Me)
            Else
                bRetVal = True
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SettingsAreSet", ex.Message, Erl)
        End Try
        Return bRetVal
    End Function
    ''' <summary>
    ''' Returns True at once without navigating. The Finally block still runs on the way out,
    ''' resetting the cursor to Default and hiding the wait panel.
    ''' </summary>
    Private Function GetToClearView2() As Boolean
        Dim bRetVal As Boolean = False
        Try
            bRetVal = True
            Return bRetVal

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "GetToClearView2", ex.Message, Erl)
        Finally
            Me.Cursor = Cursors.Default
            GroupBoxWait.Visible = False
        End Try
        Return bRetVal
    End Function
    ''' <summary>
    ''' Saves the position, then disposes the browser and the form itself, so this instance cannot
    ''' be shown again after it closes.
    ''' </summary>
    Private Sub frmClearViewNavigator_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        SaveFormPosition(Me)
        WebBrowser1.Dispose()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Sends the browser to the single sign-on address; GetToClearView2 always allows it.
    ''' </summary>
    Private Sub cmdGo_Click(sender As Object, e As EventArgs) Handles cmdGo.Click

        If GetToClearView2() Then
            WebBrowser1.Navigate("https://www.qssweb.com/clearview/mcdsso/mcdsso.aspx/")
        End If

    End Sub
    ''' <summary>
    ''' Clears stored sessions for three domains through the shared browser; errors are ignored and
    ''' only the cursor is restored.
    ''' </summary>
    Private Sub cmdClearSession_Click(sender As Object, e As EventArgs) Handles cmdClearSession.Click
        Try

            Me.Cursor = Cursors.WaitCursor

            clearBrowserSession("qssweb.ca", WebBrowser1)
            clearBrowserSession("accessmcd.com", WebBrowser1)
            clearBrowserSession("mcweb.ca", WebBrowser1)

        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    Private Sub txtURL_Click(sender As Object, e As EventArgs) Handles txtURL.Click

    End Sub
    ''' <summary>
    ''' Enter sends the browser to whatever text is in the address box, exactly as typed.
    ''' </summary>
    Private Sub txtURL_KeyUp(sender As Object, e As KeyEventArgs) Handles txtURL.KeyUp
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            WebBrowser1.Navigate(txtURL.Text)
        End If
    End Sub
    Private Sub cmdStop_Click(sender As Object, e As EventArgs) Handles cmdStop.Click
        Try
            WebBrowser1.Stop()
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdStop_Click", ex.Message, Erl)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the finished page's address in the browser's Tag and in the address box. Errors here
    ''' are logged under the name WaitForPageToComplete.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Try
            WebBrowser1.Tag = WebBrowser1.Url.ToString
            txtURL.Text = WebBrowser1.Tag.ToString
            lblStatus.Text = IIf(gsLangage = "English", "Finished Navigating", "Navigation Terminé")
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "WaitForPageToComplete", ex.Message, Erl)
        End Try
    End Sub
    ''' <summary>
    ''' Clearing Tag when a navigation starts means a non-empty Tag always holds the address of the
    ''' last completed document.
    ''' </summary>
    Private Sub WebBrowser1_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        Try
            WebBrowser1.Tag = ""
            lblStatus.Text = IIf(gsLangage = "English", "Navigating...", "Navigation...")
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "WaitForPageToComplete", ex.Message, Erl)
        End Try
    End Sub
    Private Sub WebBrowser1_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        Try
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "WebBrowser1_Navigated", ex.Message, Erl)
        End Try
    End Sub
End Class
