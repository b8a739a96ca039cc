' The ClearView fetches through frmClearViewNavigator.LoadTheForm (stores, days with their deposits
' and donations, Syvanix invoices with their tax and category lines) against an in-process stand-in
' server with its own data, signed in once for the class; the month names of the pages; the Syvanix
' export.
Public Class ClearViewFetchTests
    Inherits NewDatabase
    Implements IClassFixture(Of ClearViewFetchTests.SignedIn)

    ''' <summary>The server of the class, and the process's cookies signed in to it once.</summary>
    Public Class SignedIn
        Inherits NewDatabase
        Implements IDisposable
        ''' <summary>
        ''' The server is started in the constructor and stopped in Dispose, so one server serves
        ''' every test of the class.
        ''' </summary>
        Private ReadOnly moServer As StandInServer.Server

        Public Sub New()
            ' The data gives store 2403 three days, store 2404 none, suppliers 17 and 23, and
            ' invoices 901 to 903. Every expected row in the tests below comes from this data.
            moServer = ClearViewSessionTests.StartServer(msDir,
                "<Store number='2403' name='Main St'>" &
                "<Day date='2024-09-05' NetSales='1234.56' ProductSales='1200.00' GST='61.73' TVQ='123.15' CountedCash='634.56' Visa='300.25' DoorDash='45.10' DoorDashCredit='-4.99' Deposit='634.56' OverShort='-0.35'>" &
                "<Deposit seq='1' cash='600.00' foreign='20.00' bag='B1' by='Ann'/><Deposit seq='2' cash='34.56' foreign='0.00' bag='B2' by='Bob'/>" &
                "<Donation description='McHappy Day' cashier='Ann' register='3' total='12.35'/></Day>" &
                "<Day date='2024-09-06' NetSales='999.99' Deposit='500.00'><Deposit seq='1' cash='500.00' foreign='0.00' bag='B3' by='Bob'/>" &
                "<Donation description='Round Up' cashier='Bob' register='1' total='5.00'/></Day>" &
                "<Day date='2024-09-07' NetSales='1.00'/></Store><Store number='2404' name='Highway 15'/>" &
                "<Supplier id='17' name='Martin-Syvanix'/><Supplier id='23' name='Sysco'/>" &
                "<Invoice key='901' number='17-0391' store='2403' supplier='17' date='2024-09-03' status='Received' tax1='11.50' tax3='22.94'>" &
                "<Category name='FOOD ITEMS' amount='1388.62'/><Category name='PAPER ITEMS' amount='1196.81'/></Invoice>" &
                "<Invoice key='902' number='17-1093' store='2403' supplier='17' date='2024-09-10' status='Open' tax1='3.50' tax3='6.98'><Category name='FOOD ITEMS' amount='70.00'/></Invoice>" &
                "<Invoice key='903' number='23-0592' store='2403' supplier='23' date='2024-09-05' status='Received' tax1='1' tax3='2'><Category name='FOOD ITEMS' amount='10.00'/></Invoice>")
            ' These codes equal the card cells the server was given for rows 7 and 42, so sign-in
            ' succeeds whichever of the two rows the server asks for.
            Assert.True(SaveMyMFA(7, "70707070") And SaveMyMFA(42, "42424242"))
            ' The session form is disposed at once, and the fetches in the tests rely on the
            ' cookies that the sign-in left behind.
            ClearViewSessionTests.GoInAuto().Dispose()
        End Sub

        Private Sub StopServer() Implements IDisposable.Dispose
            ' The server stops before the base class disposes the database.
            moServer.Stop()
            MyBase.Dispose()
        End Sub
    End Class

    Public Sub New(oSignedIn As SignedIn)
        ' These are globals shared by all tests; one test sets overwrite to True, so every test
        ' starts again with it False.
        gsLangage = "English" : gbOverwriteExistingRows = False
    End Sub

    ''' <summary>
    ''' Each row's values are joined with "|" and the rows with ";". Dates are written as
    ''' yyyy-MM-dd, so the expected strings compare exactly, for example
    ''' "2024-09-05|1|600|20|620|…".
    ''' </summary>
    Private Function Rows(sSQL As String) As String
        ' The program's OleDbDataAdapter (the stand-in), late bound: System.Data has one of that name too.
        Dim dt As New DataTable
        Activator.CreateInstance(db.GetType.Assembly.GetType("System.Data.OleDb.OleDbDataAdapter"), sSQL, db).Fill(dt)
        Return String.Join(";", dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(o) If(TypeOf o Is Date, Format(o, "yyyy-MM-dd"), o)))))
    End Function

    ''' <summary>Store 2403's company, and the "Companies" table that the fetches are given.</summary>
    Private Function MainSt(ByRef ds As DataSet) As Long
        ' Reference_Number 2403 matches the server's store number, and Path_Export is the test
        ' folder where the export file is looked for later.
        Dim oCompany As New Company_Struc With {.Unique_Number = 7, .Reference_Number = "2403", .Company_Name = "Main St", .Clearview_Name = "2403 - Main St", .Path_Export = msDir}
        Assert.True(SaveMyCompany(oCompany))
        Dim dt As New DataTable("Companies")
        ' The fetches take this table from the DataSet by its name "Companies", so the name must
        ' be kept.
        Assert.True(CompaniesToDataTable(dt, 0))
        ds = New DataSet
        ds.Tables.Add(dt)
        ' The ID is read after the save filled it in.
        Return oCompany.ID
    End Function

    <Fact>
    Public Sub ImportStoresMakesACompanyOfEachStore()
        ' A company fetch needs no DataSet and no company ID; it makes one company per store,
        ' numbered 1 and 2 in store order.
        Assert.True(New frmClearViewNavigator().LoadTheForm(WhatToFetch_e.Companies_e, Nothing, Nothing, 0, Today, Today, False))
        ' Clearview_Name is built as the store number, " - ", then the store name.
        Assert.Equal("1|2403|Main St|2403 - Main St;2|2404|Highway 15|2404 - Highway 15", Rows("SELECT Unique_Number, Reference_Number, Company_Name, Clearview_Name FROM tblCompanies ORDER BY ID"))
    End Sub

    <Fact>
    Public Sub FetchSavesTheDaysWithTheirDepositsAndDonationsAndOverwriteReplacesThem()
        Dim ds As DataSet = Nothing
        Dim lCompany As Long = MainSt(ds)
        ' The range covers the 5th and 6th only, so the 7th, which is also on the server, must not
        ' be stored.
        Assert.True(New frmClearViewNavigator().LoadTheForm(WhatToFetch_e.AccountingSummary, Nothing, ds, lCompany, #9/5/2024#, #9/6/2024#, True, False, True))
        Const sDays As String = "SELECT ID, Entry_Date, Sales_Net, Sales_Product, GST, TVQ, CountedCash, Sales_Visa, DoorDash, DoorDashCredit, Deposit, OverShort FROM tblAccountingSummary ORDER BY Entry_Date"
        ' A regex is used because the IDs are autonumbers. Values the 6th does not carry come back
        ' as 0, and 45.10 comes back as 45.1.
        Assert.Matches("^\d+\|2024-09-05\|1234.56\|1200\|61.73\|123.15\|634.56\|300.25\|45.1\|-4.99\|634.56\|-0.35;\d+\|2024-09-06\|999.99\|0\|0\|0\|0\|0\|0\|0\|500\|0$", Rows(sDays))
        ' Total is cash plus foreign cash: 600 + 20 = 620 for the first deposit.
        Assert.Equal("2024-09-05|1|600|20|620|B1|Ann;2024-09-05|2|34.56|0|34.56|B2|Bob;2024-09-06|1|500|0|500|B3|Bob",
                     Rows("SELECT s.Entry_Date, SequenceNumber, Cash, d.ForeignCash, Total, BagLabelCode, PreparedBy FROM tblAccountingSummaryCashDeposits d INNER JOIN tblAccountingSummary s ON s.ID = d.tblAccountingSummary_ID ORDER BY d.ID"))
        Const sDonations As String = "SELECT Description, Cashier, CashNumber, d.Total FROM tblAccountingSummaryDonations d INNER JOIN tblAccountingSummary s ON s.ID = d.tblAccountingSummary_ID ORDER BY d.ID"
        Assert.Equal("McHappy Day|Ann|3|12.35;Round Up|Bob|1|5", Rows(sDonations))

        ' Overwrite Yes: the day fetched again replaces the one stored (its deposits go by cascade);
        ' deposits and donations are not fetched again when not asked for.
        Dim sBefore As String = Rows(sDays)
        ' The second fetch covers the 6th only and passes fewer flags, so deposits and donations
        ' are not asked for.
        gbOverwriteExistingRows = True
        Assert.True(New frmClearViewNavigator().LoadTheForm(WhatToFetch_e.AccountingSummary, Nothing, ds, lCompany, #9/6/2024#, #9/6/2024#, False))
        Dim sAfter As String = Rows(sDays)
        ' The 5th lies outside the range, so its row, ID included, is unchanged.
        Assert.Equal(sBefore.Split(";"c)(0), sAfter.Split(";"c)(0))
        ' The 6th got a new ID, so it was deleted and inserted again rather than updated.
        Assert.NotEqual(sBefore.Split(";"c)(1).Split("|"c)(0), sAfter.Split(";"c)(1).Split("|"c)(0))
        ' There are still two days, so the replaced day was not duplicated.
        Assert.Equal(2, sAfter.Split(";"c).Length)
        ' The 6th's deposit (sequence 1, bag B3) went with its old row, leaving only the 5th's
        ' sequences 1 and 2.
        Assert.Equal("1;2", Rows("SELECT SequenceNumber FROM tblAccountingSummaryCashDeposits ORDER BY ID"))
        Assert.Equal("McHappy Day|Ann|3|12.35", Rows(sDonations))
    End Sub

    <Fact>
    Public Sub SyvanixFetchSavesTheInvoicesWithTheirTaxAndCategoryLines()
        Dim ds As DataSet = Nothing
        Dim lCompany As Long = MainSt(ds)
        ' Invoice 903, from supplier 23, must not appear; only supplier 17's two invoices are
        ' stored.
        Assert.True(New frmClearViewNavigator().LoadTheForm(WhatToFetch_e.Syvanix, Nothing, ds, lCompany, #9/1/2024#, #9/30/2024#, False, False, False))
        ' InvoiceTotal is the categories plus both taxes: 1388.62 + 1196.81 + 11.50 + 22.94 =
        ' 2619.87, and 70 + 3.50 + 6.98 = 80.48.
        Assert.Equal("901|17-0391|2024-09-03|Sep 03, 2024|Received|2619.87;902|17-1093|2024-09-10|Sep 10, 2024|Open|80.48",
                     Rows("SELECT RowID, InvoiceNumber, InvoiceDate, InvoiceDateText, Status, InvoiceTotal FROM tblSyvanixInvoices ORDER BY ID"))
        ' tax1 is stored as GST and tax3 as PST, both ahead of the category lines, in that order
        ' for each invoice.
        Assert.Equal("901|GST|11.5;901|PST|22.94;901|FOOD ITEMS|1388.62;901|PAPER ITEMS|1196.81;902|GST|3.5;902|PST|6.98;902|FOOD ITEMS|70",
                     Rows("SELECT RowID, Category, Amount FROM tblSyvanixInvoicesDetails d INNER JOIN tblSyvanixInvoices i ON i.ID = d.tblSyvanixInvoices_ID ORDER BY d.ID"))
    End Sub

    <Fact>
    Public Sub ExportWritesTheInvoiceAsAGlImportFileAndFlagsIt()
        Dim ds As DataSet = Nothing
        ' The chart gives an account for each line the export writes. The trailing space in the
        ' "MTL " prefix shows up before each description in the file.
        Dim oChart As New ChartOfAccount_struc With {.tblCompanies_ID = MainSt(ds), .Prefix = "MTL ", .FoodItems_Credit = "51000", .PaperItems_Credit = "51100",
            .GST_Credit = "23100", .PST_Credit = "23200", .SyvanixBank_Credit = "10100", .SyvanixBank_Name = "Syvanix"}
        Assert.True(SaveMyChartOfAccounts(oChart) And SaveMyChartOfAccountsSyvanix(oChart))
        Dim dt As New DataTable
        ' The table is used only for its invoice columns, to build a new row.
        Assert.True(EntriesToDataTable(dt, "tblSyvanixInvoices", 0))
        ' The file name and the entry line are both derived from this date.
        Dim dr As DataRow = dt.NewRow, ID As Long, dDate As Date = Today.AddDays(-2)
        ' The total 1080.48 equals 3.50 + 6.98 + 1070, the three detail lines saved below.
        dr("tblCompanies_ID") = oChart.tblCompanies_ID : dr("RowID") = 902 : dr("InvoiceNumber") = "17-1093" : dr("InvoiceDate") = dDate
        dr("InvoiceDateText") = Format(dDate, "MMM dd, yyyy") : dr("Status") = "Open" : dr("InvoiceTotal") = 1080.48
        Assert.True(SaveMySyvanixInvoice(dr, ID))
        Assert.True(SaveMySyvanixInvoiceDetails(ID, "GST", 3.5) And SaveMySyvanixInvoiceDetails(ID, "PST", 6.98) And SaveMySyvanixInvoiceDetails(ID, "FOOD ITEMS", 1070))
        Using f As New frmMartinSyvanixInvoice
            f.Show()
            ' Only the first list item is selected, so the menu command exports just this invoice.
            f.ListView1.Items(0).Selected = True
            f.ExportSelectedToolStripMenuItem.PerformClick()
            ' The ninth column turns to "True" once the invoice is flagged as exported.
            Assert.Equal("True", f.ListView1.Items(0).SubItems(8).Text)
        End Using
        ' The file is read as code page 1252. It has a header, one "X" line per detail with
        ' account, prefix plus category and a right-aligned amount, then the bank line with the
        ' total in a later column. Its name ends in the day of dDate.
        Assert.Equal(String.Join(vbCrLf, "Exportation pour Main St", "LGL7", "E" & Format(dDate, "yyMMdd") & " Syvanix - 2403 - 17-1093",
                                 "X  23100MTL GST                           3.50         ",
                                 "X  23200MTL PST                           6.98         ",
                                 "X  51000MTL FOOD ITEMS                 1070.00         ",
                                 "X  10100MTL Syvanix                             1080.48", ""),
                     IO.File.ReadAllText(IO.Path.Combine(msDir, "GlImport.071" & Format(dDate, "dd")), Text.Encoding.GetEncoding(1252)))
    End Sub

    <Fact>
    Public Sub EveryMonthNameOfThePagesGivesItsMonth()
        ' These are the page abbreviations in both languages; the French ones carry dots and
        ' accents.
        Dim aEnglish() As String = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        Dim aFrench() As String = {"janv.", "févr.", "mars", "avr.", "mai", "juin", "juil.", "août", "sept.", "oct.", "nov.", "déc."}
        For i As Integer = 0 To 11
            For Each sMonth As String In {aEnglish(i), aFrench(i)}
                ' Each of the 24 names must parse in three layouts: day-month-year with dashes,
                ' "Mon dd, yyyy", and "d Mon yyyy".
                Assert.Equal(New Date(2024, i + 1, 5), DateFromClearView("05-" & sMonth & "-2024"))
                Assert.Equal(New Date(2024, i + 1, 5), ReturnDateFromText(sMonth & " 05, 2024"))
                Assert.Equal(New Date(2024, i + 1, 5), ReturnDateFromText("5 " & sMonth & " 2024"))
            Next
        Next
    End Sub
End Class
