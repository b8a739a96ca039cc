' The program's data functions on the Jet/ACE stand-in (stubs/OleDb.vb). Each test gets
' a new data.db and translation.db built by VerifyDatabase.
Public Class DatabaseTests
    Inherits NewDatabase

    ''' <summary>
    ''' The columns come from the table as EntriesToDataTable loads it; its rows play no part.
    ''' </summary>
    Private Shared Function Columns(ByVal sTable As String) As DataColumnCollection
        Dim dt As New DataTable
        Assert.True(EntriesToDataTable(dt, sTable, 0))
        Return dt.Columns
    End Function

    Private Shared Function Schema() As String
        ' The table order is fixed, so two calls on the same schema give equal strings:
        ' "table:column Type,…" joined with ";".
        Return String.Join(";", {"tblFieldSelector", "tblCompanies", "tblAccountingSummary", "tblChartOfAccount", "tblSyvanixInvoices", "tblSyvanixInvoicesDetails", "tblAccountingSummaryCashDeposits", "tblAccountingSummaryDonations", "tblMFA", "tblVersion"}.Select(Function(t) t & ":" & String.Join(",", Columns(t).Cast(Of DataColumn).Select(Function(c) c.ColumnName & " " & c.DataType.Name))))
    End Function

    ''' <summary>
    ''' The chart is saved after the company because it needs the company's new ID.
    ''' </summary>
    Private Shared Function NewCompany() As Long
        Dim oCompany As New Company_Struc With {.Company_Name = "Store 12", .Reference_Number = "R-12", .Clearview_Name = "S12", .Path_Import = "", .Path_Export = ""}
        Assert.True(SaveMyCompany(oCompany))
        Dim oChart As New ChartOfAccount_struc With {.tblCompanies_ID = oCompany.ID, .Prefix = "S12", .Interac_Check = True, .Deposit1_Credit = "1000"}
        Assert.True(SaveMyChartOfAccounts(oChart))
        Return oCompany.ID
    End Function

    ''' <summary>
    ''' Only a few fields of a new row are set. The ID of the saved day comes back through lID, and
    ''' the save's own result is returned.
    ''' </summary>
    Private Shared Function SaveSummary(ByVal lCompany As Long, ByVal dEntry As Date, ByRef lID As Long) As Boolean
        Dim dt As New DataTable
        EntriesToDataTable(dt, "tblAccountingSummary", 0)
        Dim dr As DataRow = dt.NewRow
        dr("tblCompanies_ID") = lCompany : dr("Import_Date") = Now : dr("Entry_Date") = dEntry
        ' Decimal literals are used because OtherPayments is a Decimal column (checked in the
        ' schema test).
        dr("Sales_Total") = 1234.56D : dr("OtherPayments") = 7.25D
        Return SaveMyAccountingSummary(dr, lID)
    End Function

    <Fact>
    Public Sub VerifyDatabaseBuildsItsSchemaAndRunsAgainHarmlessly()
        ' The schema is captured before VerifyDatabase runs a second time on the existing
        ' database.
        Dim sSchema As String = Schema()
        Assert.Contains("tblAccountingSummary:ID Int32,tblCompanies_ID Int32,Import_Date DateTime,Exported Boolean,", sSchema)
        Assert.Contains("OtherPayments Decimal", sSchema)
        Assert.Contains("Deposit1_Credit String", sSchema)
        Assert.Contains("OtherPayments_Check Boolean", sSchema)
        Assert.Contains("tblMFA:ID Int32,Row Int32,Code String;tblVersion:ID Int32,MyVersion String", sSchema)
        ' Any column added to or dropped from the day table changes this count of 41.
        Assert.Equal(41, Columns("tblAccountingSummary").Count)
        Assert.True(IO.File.Exists(gsTransaltionDatabasePath))
        Assert.True(VerifyApplicationVersion())
        ' A second version check must not add a row: tblVersion still holds one.
        Assert.True(VerifyApplicationVersion())
        Assert.Equal(1L, RecordCountOfTable("tblVersion"))

        Assert.True(VerifyDatabase())
        ' Running VerifyDatabase again on a built database must leave every column and type as it
        ' was.
        Assert.Equal(sSchema, Schema())
    End Sub

    <Fact>
    Public Sub CompanySummaryDepositsAndInvoiceRoundTrip()
        Dim lCompany As Long = NewCompany()
        Dim oCompany As New Company_Struc With {.ID = lCompany}
        Assert.True(GetMyCompany(oCompany))
        Assert.Equal("R-12", oCompany.Reference_Number)
        ' The chart's values are read through the company, not through a separate lookup.
        Assert.True(oCompany.RelatingChartOfAccounts.Interac_Check)
        Assert.Equal("1000", oCompany.RelatingChartOfAccounts.Deposit1_Credit)

        Dim lSummary As Long
        Assert.True(SaveSummary(lCompany, #3/5/2024#, lSummary))
        ' A day is found by company and entry date, giving back the ID that SaveSummary returned.
        Assert.Equal(lSummary, GetIDOfEntry(lCompany, #3/5/2024#))
        Dim oSummary As New AccountingSummary_struc With {.ID = lSummary}
        Assert.True(GetMyAccountSummary(oSummary))
        Assert.Equal(#3/5/2024#, oSummary.Entry_Date)
        Assert.Equal(7.25, oSummary.OtherPayments)
        Assert.False(oSummary.Exported)

        For i As Integer = 1 To 2
            ' Two deposits of 100 and 200, with bags B1 and B2.
            Dim oDeposit As New AccountingSummaryDeposit_struc With {.tblAccountingSummary_ID = lSummary, .SequenceNumber = CStr(i), .Cash = 100 * i, .Total = 100 * i, .BagLabelCode = "B" & i, .PreparedBy = "Ann"}
            Assert.True(SaveMyAccountingSummaryDeposit(oDeposit))
        Next
        Dim aDeposits() As AccountingSummaryDeposit_struc = Nothing
        Assert.True(GetMyAccountSummaryDeposits(lSummary, aDeposits))
        ' Two deposits give three elements: the array is filled from index 1, so element 2 is the
        ' second deposit saved.
        Assert.Equal(3, aDeposits.Length)
        Assert.Equal("B2", aDeposits(2).BagLabelCode)
        ' 100 + 200 = 300 across the day's deposits.
        Assert.Equal(300.0, GetSumOfField("tblAccountingSummaryCashDeposits", "Total", "tblAccountingSummary_ID", lSummary))
        ' The flag set here is confirmed by reading the day again.
        Assert.True(UpdateExportedFlag(lSummary, True))
        Assert.True(GetMyAccountSummary(oSummary))
        Assert.True(oSummary.Exported)

        Dim dt As New DataTable
        EntriesToDataTable(dt, "tblSyvanixInvoices", 0)
        Dim dr As DataRow = dt.NewRow
        dr("tblCompanies_ID") = lCompany : dr("RowID") = 88 : dr("InvoiceNumber") = "INV-1" : dr("InvoiceDate") = #4/1/2024#
        dr("InvoiceDateText") = "2024-04-01" : dr("Status") = "Open" : dr("InvoiceTotal") = 50D
        Dim lInvoice As Long
        Assert.True(SaveMySyvanixInvoice(dr, lInvoice))
        Assert.True(SaveMySyvanixInvoiceDetails(lInvoice, "Food", 30))
        Assert.True(SaveMySyvanixInvoiceDetails(lInvoice, "Paper", 20))
        Dim oInvoice As New SyvanixInvoice_struc With {.ID = lInvoice}
        Assert.True(GetMySyvanixInvoice(oInvoice))
        Assert.Equal(#4/1/2024#, oInvoice.InvoiceDate)
        ' ImportDate is set to the time of the save, so it falls within the last five minutes.
        Assert.True(oInvoice.ImportDate > Now.AddMinutes(-5))
        ' 30 + 20 = 50, the invoice total.
        Assert.Equal(50.0, oInvoice.Details.Sum(Function(d) d.Amount))
    End Sub

    <Fact>
    Public Sub DeletingACompanyCascadesAndTheDayIsUnique()
        Dim lCompany As Long = NewCompany()
        Dim lSummary As Long, lOther As Long
        Assert.True(SaveSummary(lCompany, #3/5/2024#, lSummary))
        ' With overwrite off, a second day for the same company and date is refused, while another
        ' date is accepted.
        gbOverwriteExistingRows = False
        Assert.False(SaveSummary(lCompany, #3/5/2024#, lOther))
        Assert.True(SaveSummary(lCompany, #3/6/2024#, lOther))
        ' A deposit, an invoice and its detail hang under the company, so the delete below has a
        ' child row in each table.
        Assert.True(SaveMyAccountingSummaryDeposit(New AccountingSummaryDeposit_struc With {.tblAccountingSummary_ID = lSummary, .SequenceNumber = "1", .BagLabelCode = "", .PreparedBy = ""}))
        Dim dt As New DataTable
        EntriesToDataTable(dt, "tblSyvanixInvoices", 0)
        Dim dr As DataRow = dt.NewRow
        dr("tblCompanies_ID") = lCompany : dr("RowID") = 1 : dr("InvoiceNumber") = "I" : dr("InvoiceDate") = #4/1/2024#
        dr("InvoiceDateText") = "" : dr("Status") = "" : dr("InvoiceTotal") = 1D
        Dim lInvoice As Long
        Assert.True(SaveMySyvanixInvoice(dr, lInvoice))
        Assert.True(SaveMySyvanixInvoiceDetails(lInvoice, "Food", 1))

        ' The ID is passed as text; after the delete, every listed table has zero rows.
        Assert.True(DeleteMyRow("tblCompanies", CStr(lCompany)))
        For Each sTable As String In {"tblCompanies", "tblChartOfAccount", "tblAccountingSummary", "tblAccountingSummaryCashDeposits", "tblSyvanixInvoices", "tblSyvanixInvoicesDetails"}
            Assert.Equal(0L, RecordCountOfTable(sTable))
        Next
    End Sub

    <Fact>
    Public Sub CashSheetLoadsTheFirstSheetOfAWorkbook()
        ' The workbook's first sheet, not the first by name.
        Dim sFile As String = WriteWorkbook(IO.Path.Combine(msDir, "cash.xlsx"), "Cash", {New String() {"Store", "Amount"}, New String() {"North", "12.5"}}, "Adjustments")
        Using f As New frmCashSheet
            f.txtFile.Text = sFile
            ' LoadFileToDataGrid is private, so it is invoked by reflection after the file box is
            ' filled.
            GetType(frmCashSheet).GetMethod("LoadFileToDataGrid", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
            Dim dt As DataTable = CType(f.DataGridView1.DataSource, DataTable)
            ' The sheet's first row becomes the column names, leaving one data row.
            Assert.Equal({"Store", "Amount"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray)
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal("North", dt.Rows(0)("Store"))
            ' The Amount cell comes back as the number 12.5, not as text.
            Assert.Equal(12.5, dt.Rows(0)("Amount"))
        End Using
    End Sub
End Class
