Imports System.Drawing

' The Accounting Summary list, export to Acomba, mark, delete and deposits viewer, on days
' stored through the program's own Save functions.
Public Class AccountingSummaryTests
    Inherits NewDatabase

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor resets the shared language
    ''' and tolerance globals before every test; tests that change gdTolerence rely on this reset.
    ''' </summary>
    Public Sub New()
        gsLangage = "English" : gdTolerence = 0.05
        ' The preview calls Shell("notepad ..."): the stand-in in stubs/, on PATH as README's start
        ' command puts it.
        Dim sStubs As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs"))
        ' Shell looks up notepad through PATH, so the stubs directory goes first to have the
        ' preview open the notepad found there. The StartsWith check avoids prefixing it again on
        ' every test. The ':' separator is the Unix PATH separator.
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(sStubs) Then Environment.SetEnvironmentVariable("PATH", sStubs & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>
    ''' Saves a company whose Path_Export is the test directory, so export files land in msDir.
    ''' SaveMyCompany fills oCompany.ID, and that ID links the chart of accounts to the company. The
    ''' ID is returned so days can be attached to it.
    ''' </summary>
    Private Function NewCompany(sRef As String, iNumber As Integer, oChart As ChartOfAccount_struc) As Long
        Dim oCompany As New Company_Struc With {.Company_Name = "Store " & sRef, .Reference_Number = sRef, .Unique_Number = iNumber, .Path_Export = msDir}
        Assert.True(SaveMyCompany(oCompany))
        oChart.tblCompanies_ID = oCompany.ID
        Assert.True(SaveMyChartOfAccounts(oChart))
        Return oCompany.ID
    End Function

    ' One day as the fetch stores it (a row of EntriesToDataTable's table), then its cash deposits.
    Private Function NewDay(lCompany As Long, sDate As String, aValues As Object(), ParamArray aDeposits As Double()) As Long
        ' EntriesToDataTable fills dt with the columns of tblAccountingSummary; the 0 passed
        ' presumably restricts it to an empty row set, so only the schema is used to build one new
        ' row.
        Dim dt As New DataTable
        Assert.True(EntriesToDataTable(dt, "tblAccountingSummary", 0))
        Dim dr As DataRow = dt.NewRow
        dr("tblCompanies_ID") = lCompany : dr("Import_Date") = Now : dr("Entry_Date") = CDate(sDate)
        ' aValues alternates column name and value, so { "Sales_Total", 800 } sets
        ' dr("Sales_Total") = 800; an odd length would index past the end.
        For i As Integer = 0 To aValues.Length - 1 Step 2 : dr(aValues(i)) = aValues(i + 1) : Next
        Dim ID As Long
        ' SaveMyAccountingSummary returns the new row's key in ID, which each deposit below needs
        ' as its foreign key.
        Assert.True(SaveMyAccountingSummary(dr, ID))
        For i As Integer = 0 To aDeposits.Length - 1
            ' Deposits are numbered from 1 in the order given, with Cash equal to Total. So
            ' NewDay(..., 600, 400) stores deposit 1 = 600 and deposit 2 = 400, which the export
            ' prints as "Deposit 1" and "Deposit 2".
            Assert.True(SaveMyAccountingSummaryDeposit(New AccountingSummaryDeposit_struc With {.tblAccountingSummary_ID = ID, .SequenceNumber = i + 1, .Cash = aDeposits(i), .Total = aDeposits(i), .BagLabelCode = "B" & i, .PreparedBy = "Ann"}))
        Next
        Return ID
    End Function

    Private Function OpenList(sRef As String) As frmAccountingSummary
        Dim f As New frmAccountingSummary
        f.Show()
        ' FindString matches the start of the combo text, so the reference alone picks the company
        ' "Store 70001" or whichever company is listed with it.
        f.cboCompany.SelectedIndex = f.cboCompany.FindString(sRef)
        ' Both range ends are set as text before the refresh, so the list covers the whole month
        ' in which every test stores its days.
        f.lblFrom.Text = "2024-03-01" : f.txtTo.Text = "2024-03-31"
        f.cmdRefresh.PerformClick()
        Return f
    End Function

    Private Function Text(ParamArray aLines As String()) As String
        ' Every line, the last included, ends with CRLF, matching the export file exactly.
        Return String.Join(vbCrLf, aLines) & vbCrLf
    End Function

    Private Function Row(f As frmAccountingSummary, sDate As String) As ListViewItem
        ' SubItems(5) holds the day as yyyy-MM-dd. FirstOrDefault yields Nothing when the day is
        ' gone, which the delete test asserts.
        Return f.ListView1.Items.Cast(Of ListViewItem).FirstOrDefault(Function(o) o.SubItems(5).Text = sDate)
    End Function

    ' Selects the days and exports them as one file.
    Private Sub ExportDays(f As frmAccountingSummary, ParamArray aDates As String())
        For Each sDate As String In aDates
            Row(f, sDate).Selected = True
        Next
        ' All selected rows go into a single export call, so the days share one file.
        f.ExportSelectedAsOneFileToolStripMenuItem.PerformClick()
    End Sub

    ' Deposits in one entry (two cash deposits, cards credited, mobile cards on their own
    ' accounts), sales in another (PST debited on its account, so a difference line levels it).
    Private Function DepositsAndSalesChart() As ChartOfAccount_struc
        ' With MultipleDailyCashDeposits each cash deposit gets its own line on Cash_Credit.
        ' Mobile cards have separate accounts from plain Visa. PST has only a debit account, so
        ' its amount lands in the debit column.
        Return New ChartOfAccount_struc With {.chkSales = True, .Prefix = "MTL", .MultipleDailyCashDeposits = True,
            .Cash_Check = True, .Cash_Credit = "10100", .Interac_Check = True, .Interac_Credit = "10200", .Interac_Name = "Interac",
            .Visa_Check = True, .Visa_Credit = "10300", .Visa_Name = "Visa",
            .Visa_Check_Mobile = True, .Visa_Credit_Mobile = "10310", .Visa_Name_Mobile = "Visa Mobile",
            .MasterCard_Check_Mobile = True, .MasterCard_Credit_Mobile = "10410", .MasterCard_Name_Mobile = "MC Mobile",
            .Amex_Check_Mobile = True, .Amex_Credit_Mobile = "10510", .Amex_Name_Mobile = "Amex Mobile",
            .Deposit1_Debit = "10000", .Deposit1_Credit = "10001", .Deposit1_Name = "Deposit", .Deposit1_Name2 = "Sales deposit",
            .SummaryProducts_Check = True, .SummaryProducts_Credit = "40100", .SummaryProducts_Name = "Products",
            .SummaryNonProducts_Check = True, .SummaryNonProducts_Credit = "40200", .SummaryNonProducts_Name = "Non products",
            .GST_Check = True, .GST_Credit = "23100", .GST_Name = "GST", .PST_Check = True, .PST_Debit = "23200", .PST_Name = "PST",
            .HST_Debit = "23300", .DifferenceEnable = True, .DifferenceCredit = "99900", .DifferenceDebit = "99901", .DifferenceDescription = "Difference"}
    End Function

    <Fact>
    Public Sub ExportingTwoDaysWritesOneFileAndFlagsThem()
        ' Unique_Number 71 is the number the expected file names GlImport.7102 and GlImport.7101
        ' begin with.
        Dim lCompany As Long = NewCompany("70001", 71, DepositsAndSalesChart())
        ' For this day the deposit entry's debit is 600 + 400 + 500 + 300 + 50 + 40 + 30 = 1920.
        ' In the sales entry the debits are 1920 + 35 PST = 1955 against credits of 1700 + 100 +
        ' 85 = 1885, so the difference line credits 70.
        NewDay(lCompany, "2024-03-04", {"Sales_Total", 1000, "Sales_Interac", 500, "Sales_Visa", 300, "Sales_Visa_Mobile", 50, "Sales_MasterCard_Mobile", 40,
               "Sales_Amex_Mobile", 30, "Sales_Product", 1700, "Sales_Non_Product", 100, "GST", 85, "TVQ", 35}, 600, 400)
        NewDay(lCompany, "2024-03-05", {"Sales_Total", 100, "Sales_Product", 100}, 100)
        ' Sales of 800 against 780 deposited is off by 20, far beyond the 0.05 tolerance, so this
        ' row is shown yellow and is not exported.
        NewDay(lCompany, "2024-03-06", {"Sales_Total", 800}, 780)
        ' A day with zero sales and no deposits is coloured LightPink instead.
        NewDay(lCompany, "2024-03-07", {"Sales_Total", 0})
        Using f As frmAccountingSummary = OpenList("70001")
            Assert.Equal(4, f.ListView1.Items.Count)
            Assert.Equal(Color.Yellow, Row(f, "2024-03-06").BackColor)
            Assert.Equal(Color.LightPink, Row(f, "2024-03-07").BackColor)
            ExportDays(f, "2024-03-04", "2024-03-05")
            Dim sFile As String = IO.File.ReadAllText(IO.Path.Combine(msDir, "GlImport.7102"))
            ' Each line is X, the account, the prefixed name, then a debit column and a credit
            ' column. A debit shows its amount followed by blanks, and a credit shows it at the
            ' end. Each "E" line starts an entry with the day as yyMMdd.
            Assert.Equal(Text(
                "Exportation pour 70001 - Store 70001",
                "LGL7",
                "E240304Depot Clearview - 70001",
                "X  10100MTL - Deposit 1                          600.00",
                "X  10100MTL - Deposit 2                          400.00",
                "X  10200MTL - Interac                            500.00",
                "X  10300MTL - Visa                               300.00",
                "X  10310MTL - Visa Mobile                         50.00",
                "X  10410MTL - MC Mobile                           40.00",
                "X  10510MTL - Amex Mobile                         30.00",
                "X  10000MTL - Deposit                  1920.00         ",
                "E240304Vente Clearview - 70001",
                "X  10000MTL - Sales deposit            1920.00         ",
                "X  40100MTL - Products                          1700.00",
                "X  40200MTL - Non products                       100.00",
                "X  23100MTL - GST                                 85.00",
                "X  23200MTL - PST                        35.00         ",
                "X  99900MTL - Difference                          70.00",
                "E240305Depot Clearview - 70001",
                "X  10100MTL - Deposit 1                          100.00",
                "X  10000MTL - Deposit                   100.00         ",
                "E240305Vente Clearview - 70001",
                "X  10000MTL - Sales deposit             100.00         ",
                "X  40100MTL - Products                           100.00"), sFile)
            Assert.Equal(Color.LightGreen, Row(f, "2024-03-04").BackColor)
            Assert.Equal(Color.LightGreen, Row(f, "2024-03-05").BackColor)
            ' SubItems(3) is the exported flag. The unbalanced day was not among those selected,
            ' so it stays "False".
            Assert.Equal("False", Row(f, "2024-03-06").SubItems(3).Text)

            ' The last day, already exported, is not exported again: the file holds the first.
            Row(f, "2024-03-04").Selected = True
            ' Only the first day is made exportable again; the second keeps its exported flag from
            ' the first run.
            f.MarkAsNotExportedToolStripMenuItem.PerformClick()
            ' The export raises a question here and No is answered. The resulting file then holds
            ' only the day that was flagged as not exported.
            Using t As Timer = Answering(DialogResult.No)
                ExportDays(f, "2024-03-04", "2024-03-05")
            End Using
            ' This second export's file is named GlImport.7101, not the 7102 of the first run, so
            ' both files exist side by side in msDir.
            sFile = IO.File.ReadAllText(IO.Path.Combine(msDir, "GlImport.7101"))
            Assert.Contains("E240304Vente Clearview - 70001", sFile)
            Assert.DoesNotContain("E240305", sFile)
            Assert.Equal("True", Row(f, "2024-03-04").SubItems(3).Text)
        End Using
    End Sub

    ' A day whose deposits do not add up fails: no file, and the day before it stays unexported.
    <Fact>
    Public Sub AFailedDayWritesNothingAndFlagsNothing()
        Dim oChart As ChartOfAccount_struc = DepositsAndSalesChart()
        ' With sales entries off, only deposit entries are built; the failure comes from the
        ' deposit check alone.
        oChart.chkSales = False
        Dim lCompany As Long = NewCompany("70007", 77, oChart)
        NewDay(lCompany, "2024-03-05", {"Sales_Total", 100}, 100)
        NewDay(lCompany, "2024-03-06", {"Sales_Total", 800}, 780)
        ' OK dismisses the message the failed day raises.
        Using f As frmAccountingSummary = OpenList("70007"), t As Timer = Answering(DialogResult.OK)
            ExportDays(f, "2024-03-05", "2024-03-06")
            ' The refresh re-reads the flags, so the assertion sees what was stored rather than
            ' what the list showed before.
            f.cmdRefresh.PerformClick()
            ' The first day balances (100 against 100), yet no file is written at all, so one
            ' failing day stops the whole selection.
            Assert.Empty(IO.Directory.GetFiles(msDir, "GlImport.*"))
            Assert.Equal("False", Row(f, "2024-03-05").SubItems(3).Text)
        End Using
    End Sub

    ' Picking the end of the range with OK keeps both ends. A day moved to as the keys move it
    ' (DateChanged with no DateSelected), then OK, changes only the end asked for.
    <Fact>
    Public Sub OkKeepsThePickedRangeAndADayMovedToChangesOnlyTheAskedEnd()
        Dim dDay As Date = Nothing
        ' The same handler answers both pickers. While dDay is Nothing it confirms the calendar as
        ' opened; afterwards it first moves the calendar to dDay.
        Using f As New frmAccountingSummary, t As Timer = OnDialog(Sub(d)
                                                                       Dim p As frmPickDate = CType(d, frmPickDate)
                                                                       ' SetDate changes the selection from code, which
                                                                       ' raises DateChanged without DateSelected, as moving
                                                                       ' by keys does.
                                                                       If dDay <> Nothing Then p.MonthCalendar1.SetDate(dDay)
                                                                       p.cmdOk.PerformClick()
                                                                   End Sub)
            f.Show()
            Dim sTo As String = f.txtTo.Text
            Dim sRange As String = f.lblFrom.Text & "|" & sTo
            ' Confirming the To picker unchanged must leave both ends as they were.
            f.cmdTo.PerformClick()
            Assert.Equal(sRange, f.lblFrom.Text & "|" & f.txtTo.Text)
            dDay = CDate(f.lblFrom.Text).AddDays(2)
            f.cmdFrom.PerformClick()
            ' Only the From end takes the day two days later; the To end keeps the text it had at
            ' the start.
            Assert.Equal(Format(dDay, "yyyy-MM-dd") & "|" & sTo, f.lblFrom.Text & "|" & f.txtTo.Text)
        End Using
    End Sub

    ' Jet sums Currency exactly: 481.96 + 307.97 matches 789.93 with no tolerance.
    <Fact>
    Public Sub DepositsAddingUpToTheTotalPassAtZeroTolerance()
        ' With zero tolerance, any gap between the deposits and the total fails the day. The
        ' export only passes if the sum comes out exactly at 789.93.
        gdTolerence = 0
        Dim lCompany As Long = NewCompany("70005", 75, DepositsAndSalesChart())
        NewDay(lCompany, "2024-03-05", {"Sales_Total", 789.93, "Sales_Product", 789.93}, 481.96, 307.97)
        Using f As frmAccountingSummary = OpenList("70005"), t As Timer = Answering(DialogResult.OK)
            ExportDays(f, "2024-03-05")
            Assert.Contains("E240305Depot Clearview - 70005", IO.File.ReadAllText(IO.Directory.GetFiles(msDir, "GlImport.*").Single))
        End Using
    End Sub

    ' Interac debited (no credit account) and Visa credited: the deposit line levels the entry.
    <Fact>
    Public Sub ADepositEntryWithDebitedAndCreditedLinesBalances()
        ' This chart has no sales entry, no cash and no mobile cards, so only the Interac and Visa
        ' lines plus the levelling deposit line are written.
        Dim lCompany As Long = NewCompany("70006", 76, New ChartOfAccount_struc With {.Prefix = "QC",
            .Interac_Check = True, .Interac_Debit = "10200", .Interac_Name = "Interac", .Visa_Check = True, .Visa_Credit = "10300", .Visa_Name = "Visa",
            .Deposit1_Debit = "10000", .Deposit1_Credit = "10001", .Deposit1_Name = "Deposit"})
        ' No deposits are passed, so the entry holds just the two card lines and the deposit line.
        ' Interac debits 500 and Visa credits 300, so Deposit1_Credit takes the 200 gap to balance
        ' it.
        NewDay(lCompany, "2024-03-09", {"Sales_Total", 800, "Sales_Interac", 500, "Sales_Visa", 300})
        Using f As frmAccountingSummary = OpenList("70006")
            ExportDays(f, "2024-03-09")
            Assert.Equal(Text(
                "Exportation pour 70006 - Store 70006",
                "LGL7",
                "E240309Depot Clearview - 70006",
                "X  10200QCInterac                       500.00         ",
                "X  10300QCVisa                                   300.00",
                "X  10001QCDeposit                                200.00"), IO.File.ReadAllText(IO.Path.Combine(msDir, "GlImport.7601")))
        End Using
    End Sub

    <Fact>
    Public Sub GiftCardsOnlyExportsTheNetGiftCardEntry()
        ' chkGiftCardsOnly adds a separate gift-card entry. Gift_Card_Debit is debited and
        ' Deposit1_Credit balances it.
        Dim lCompany As Long = NewCompany("70002", 72, New ChartOfAccount_struc With {.chkSales = True, .chkGiftCardsOnly = True, .Prefix = "QC",
            .Cash_Check = True, .Cash_Credit = "10100", .Cash_Name = "Cash", .Gift_Card_Debit = "12000", .Gift_Card_Name = "Gift cards",
            .Deposit1_Debit = "10000", .Deposit1_Credit = "10001", .Deposit1_Name = "Deposit"})
        Dim ID As Long = NewDay(lCompany, "2024-03-08", {"Sales_Total", 200, "Sales_Gift_Card", 50})
        ' A "CAR" donation is taken off the gift cards; the others are not gift cards.
        Assert.True(SaveMyAccountingSummaryDonation(New AccountingSummaryDonation_struc With {.tblAccountingSummary_ID = ID, .Description = "CARTE CADEAU", .Cashier = "Bo", .CashNumber = "1", .Total = 20}))
        ' The "RMHC" donation does not start with "CAR", so it leaves the gift-card amount alone.
        ' That amount is 50 − 20 = 30, not 25.
        Assert.True(SaveMyAccountingSummaryDonation(New AccountingSummaryDonation_struc With {.tblAccountingSummary_ID = ID, .Description = "RMHC", .Cashier = "Bo", .CashNumber = "1", .Total = 5}))
        Using f As frmAccountingSummary = OpenList("70002")
            ExportDays(f, "2024-03-08")
            Assert.Equal(Text(
                "Exportation pour 70002 - Store 70002",
                "LGL7",
                "E240308Depot Clearview - 70002",
                "X  10100QCCash                                   200.00",
                "X  10000QCDeposit                       200.00         ",
                "E240308Gift Card - 70002",
                "X  12000QCGift cards                     30.00         ",
                "X  10001QCDeposit                                 30.00"), IO.File.ReadAllText(IO.Path.Combine(msDir, "GlImport.7201")))
        End Using
    End Sub

    <Fact>
    Public Sub MarkAndDeleteThroughTheForm()
        Dim lCompany As Long = NewCompany("70003", 73, DepositsAndSalesChart())
        Dim ID As Long = NewDay(lCompany, "2024-03-06", {"Sales_Total", 800}, 780)
        NewDay(lCompany, "2024-03-07", {"Sales_Total", 0})
        Using f As frmAccountingSummary = OpenList("70003")
            Row(f, "2024-03-07").Selected = True
            ' Marking sets the flag to "True" and turns the row LightGreen, the same colour an
            ' export gives.
            f.MarkAsExportedToolStripMenuItem.PerformClick()
            Assert.Equal("True", Row(f, "2024-03-07").SubItems(3).Text)
            Assert.Equal(Color.LightGreen, Row(f, "2024-03-07").BackColor)
            ' The row is looked up and selected again before each action, so each action applies
            ' only to that day.
            Row(f, "2024-03-07").Selected = True
            f.MarkAsNotExportedToolStripMenuItem.PerformClick()
            Assert.Equal("False", Row(f, "2024-03-07").SubItems(3).Text)

            Row(f, "2024-03-06").Selected = True
            ' Yes confirms the delete prompt.
            Using t As Timer = Answering(DialogResult.Yes)
                f.DeleteSelectedToolStripMenuItem.PerformClick()
            End Using
            Assert.Null(Row(f, "2024-03-06"))
            Assert.Equal(1, f.ListView1.Items.Count)
            ' Deleting the day also removes its cash deposits, so their total for the old ID sums
            ' to zero.
            Assert.Equal(0.0, GetSumOfField("tblAccountingSummaryCashDeposits", "Total", "tblAccountingSummary_ID", ID))
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickShowsTheDepositsAgainstTheDaysTotal()
        Dim lCompany As Long = NewCompany("70004", 74, DepositsAndSalesChart())
        ' The viewer compares the deposits with Sales_Total, not Sales_Net. 500 + 280 = 780 is 20
        ' short of 800, so the difference is 20 and the total is shown LightPink.
        NewDay(lCompany, "2024-03-06", {"Sales_Total", 800, "Sales_Net", 700}, 500, 280)
        Using f As frmAccountingSummary = OpenList("70004")
            Row(f, "2024-03-06").Selected = True
            Using t As Timer = Answering(DialogResult.OK)
                ' ListView has no PerformDoubleClick, so the protected OnDoubleClick is invoked
                ' through reflection to raise DoubleClick on the selected row.
                GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ListView1, {EventArgs.Empty})
            End Using
            ' The viewer opened is the project's default instance of frmAccountingSummaryDeposits,
            ' so it is read from My.Forms.
            With GarneRen.My.MyProject.Forms.frmAccountingSummaryDeposits
                Assert.Equal(2, .lstDeposits.Items.Count)
                Assert.Equal("780.00", .lblTotal.Text)
                Assert.Equal(Color.LightPink, .lblTotal.BackColor)
                Assert.Equal("20.00", .lblDiff.Text)
            End With
        End Using
    End Sub
End Class
