' Stand-in pages of ClearView (www.qssweb.com/clearview), from the data file:
'   mcdsso/mcdsso.aspx      signs in to ClearView with a gas.mcd.com ticket, then goes to the inbox
'   inbox/inbox.aspx        the inbox
'   reports/monthlyAcct.aspx        the stores list; with store and dates, the store's daily figures
'   daily/sumGen.aspx, daily/sumGenDeposit.aspx?store&date   a store's deposits of one day
'   daily/rebateList.aspx?store&stdDateStart&stdDateEnd      a store's donations
'   inventory/invQuery.aspx         stores and suppliers; invList.aspx the invoices of a store,
'   supplier and dates; invCreate.aspx?pInvKey its taxes; invCatValueDisp.aspx?pInvoiceKey its categories
' Without a live ClearView session (cookie ASP.NET_SessionId, ended after the data file's
' sessionMinutes without a request) every ClearView page goes to mcdsso.aspx, which goes through
' gas.mcd.com single sign-on (so to the sign-in page when signed out there too).
Public Class ClearViewPages
    Implements IPages

    Public Const InboxUrl As String = "https://www.qssweb.com/clearview/inbox/inbox.aspx"
    Private Const SsoPath As String = "/clearview/mcdsso/mcdsso.aspx"

    Public Function Serve(q As Request, oServer As Server) As Boolean Implements IPages.Serve
        If q.Host <> "www.qssweb.com" OrElse Not q.Path.StartsWith("/clearview/") Then Return False
        Dim iMinutes As Integer = CInt(If(oServer.Data.@sessionMinutes, "20"))
        If q.Path.TrimEnd("/"c) = SsoPath Then
            Dim oTicket As Session = oServer.FindSession("ticket", q.Param("ticket"))
            If oTicket IsNot Nothing Then
                oServer.EndSession(q.Param("ticket"))
                q.SetCookie("ASP.NET_SessionId", oServer.NewSession("clearview", oTicket.User))
                q.Redirect(InboxUrl)
            ElseIf oServer.FindSession("clearview", q.Cookie("ASP.NET_SessionId"), iMinutes) IsNot Nothing Then
                q.Redirect(InboxUrl)
            Else
                q.Redirect("https://gas.mcd.com/nidp/app/sso?app=clearview")
            End If
            Return True
        End If
        Dim oSession As Session = oServer.FindSession("clearview", q.Cookie("ASP.NET_SessionId"), iMinutes)
        If oSession Is Nothing Then
            q.Redirect("https://www.qssweb.com" & SsoPath)
            Return True
        End If
        Select Case q.Path
            Case "/clearview/inbox/inbox.aspx"
                Inbox(q, oServer, oSession)
            Case "/clearview/reports/monthlyacct.aspx"
                MonthlyAccounting(q, oServer)
            Case "/clearview/daily/sumgen.aspx"
                q.Page("ClearView - Daily Summary", "<h1>Daily Summary</h1>" & StoreSelect(oServer, "store", ""))
            Case "/clearview/daily/sumgendeposit.aspx"
                Deposits(q, oServer)
            Case "/clearview/daily/rebatelist.aspx"
                Donations(q, oServer)
            Case "/clearview/inventory/invquery.aspx"
                q.Page("ClearView - Invoices", "<h1>Invoice Query</h1>" & StoreSelect(oServer, "ctl00_wa_dstStore", "") & vbLf &
                       "<select id=""ctl00_wa_dstSupName"" name=""dstSupName"">" & String.Concat(oServer.Data.Elements("Supplier").Select(Function(x) "<option value=""" & x.@id & """>" & Request.Encode(x.@name) & "</option>")) & "</select>")
            Case "/clearview/inventory/invlist.aspx"
                InvoiceList(q, oServer)
            Case "/clearview/inventory/invcreate.aspx"
                InvoiceTaxes(q, Invoice(oServer, q.Param("pInvKey")))
            Case "/clearview/inventory/invcatvaluedisp.aspx"
                InvoiceCategories(q, Invoice(oServer, q.Param("pInvoiceKey")))
            Case Else
                Return False
        End Select
        Return True
    End Function

    Private Sub Inbox(q As Request, oServer As Server, oSession As Session)
        Dim sRows As String = ""
        For Each oStore As XElement In oServer.Data.Elements("Store")
            sRows &= "<tr><td>" & Request.Encode(oStore.@number & " - " & oStore.@name) & "</td><td>" & oStore.Elements("Day").Count() & " days</td></tr>" & vbLf
        Next
        q.Page("ClearView - Inbox", "<h1>ClearView</h1><p>Signed in as " & Request.Encode(oSession.User.@accountName) & "</p>" & vbLf &
               "<table id=""ctl00_wa_tblInbox"">" & vbLf & sRows & "</table>")
    End Sub

    ' The daily report's columns: header text and the Day attribute holding the figure. The program
    ' finds most columns by the words of their header, DoorDash and DoorDash Credit by position
    ' (data cells 27 and 28), and a header's data cell is one to its right (cell 0 is the date).
    Private Shared ReadOnly maColumns(,) As String = {
        {"Net Sales", "NetSales"}, {"Product Sales", "ProductSales"}, {"Non-Product Sales", "NonProductSales"},
        {"HST", "HST"}, {"GST", "GST"}, {"TVQ", "TVQ"}, {"Counted Cash", "CountedCash"}, {"Foreign Cash", "ForeignCash"},
        {"Total Cash", "TotalCash"}, {"Interac", "Interac"}, {"Flash", "Flash"}, {"Visa", "Visa"},
        {"Mastercard", "Mastercard"}, {"AMEX", "Amex"}, {"JCB", "JCB"}, {"Gift Certificate", "GiftCertificate"},
        {"Gift Card", "GiftCard"}, {"Other Payments", "OtherPayments"}, {"Visa Mobile", "VisaMobile"},
        {"Mastercard Mobile", "MastercardMobile"}, {"AMEX Mobile", "AmexMobile"}, {"McDelivery", "McDelivery"},
        {"Uber", "Uber"}, {"Skip The Dishes", "SkipTheDishes"}, {"Other Credit Sales", "OtherCreditSales"},
        {"Gift Card Other", "GiftCardOther"}, {"DoorDash", "DoorDash"}, {"DoorDash Credit", "DoorDashCredit"},
        {"Autres reçus chargement", "Donation"}, {"Deposit", "Deposit"}, {"Over/Short", "OverShort"},
        {"Uber Refund", "UberRefund"}, {"Interac Mobile", "InteracMobile"}}

    Private Shared ReadOnly moInvariant As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

    ''' <summary>Amounts as ClearView shows them: 1,234.56, negatives in parentheses.</summary>
    Private Shared Function Money(d As Decimal) As String
        Return d.ToString("#,##0.00;(#,##0.00)", moInvariant)
    End Function

    Private Shared Function Amount(x As XElement, sAttribute As String) As Decimal
        Dim a As XAttribute = x.Attribute(sAttribute)
        Return If(a Is Nothing, 0D, Decimal.Parse(a.Value, moInvariant))
    End Function

    Private Shared Function DateOf(x As XElement) As Date
        Return Date.ParseExact(x.@date, "yyyy-MM-dd", moInvariant)
    End Function

    ''' <summary>A yyyyMMdd parameter; Nothing when absent or not a date.</summary>
    Private Shared Function DateParam(q As Request, sName As String) As Date?
        Dim d As Date
        If Date.TryParseExact(q.Param(sName), "yyyyMMdd", moInvariant, Globalization.DateTimeStyles.None, d) Then Return d
        Return Nothing
    End Function

    Private Shared Function Store(oServer As Server, sNumber As String) As XElement
        Return oServer.Data.Elements("Store").FirstOrDefault(Function(x) x.@number = sNumber)
    End Function

    ''' <summary>The days of the store from dStart to dEnd, in order.</summary>
    Private Shared Function Days(oStore As XElement, dStart As Date?, dEnd As Date?) As List(Of XElement)
        If oStore Is Nothing OrElse dStart Is Nothing OrElse dEnd Is Nothing Then Return New List(Of XElement)
        Return oStore.Elements("Day").Where(Function(x) DateOf(x) >= dStart.Value AndAlso DateOf(x) <= dEnd.Value).OrderBy(Function(x) DateOf(x)).ToList()
    End Function

    Private Shared Function StoreSelect(oServer As Server, sId As String, sSelected As String) As String
        Return "<select id=""" & sId & """ name=""store"">" & String.Concat(oServer.Data.Elements("Store").Select(Function(x) "<option value=""" & x.@number & """" & If(x.@number = sSelected, " selected", "") & ">" & Request.Encode(x.@number & " - " & x.@name) & "</option>")) & "</select>"
    End Function

    Private Shared Function Cells(sTag As String, aTexts As IEnumerable(Of String)) As String
        Return "<tr>" & String.Concat(aTexts.Select(Function(t) "<" & sTag & ">" & Request.Encode(t) & "</" & sTag & ">")) & "</tr>" & vbLf
    End Function

    Private Sub MonthlyAccounting(q As Request, oServer As Server)
        Dim sBody As String = "<h1>Monthly Accounting</h1>" & vbLf & StoreSelect(oServer, "store", q.Param("store")) & vbLf
        Dim aDays As List(Of XElement) = Days(Store(oServer, q.Param("store")), DateParam(q, "stdDateStart"), DateParam(q, "stdDateEnd"))
        If q.Param("store") <> "" Then
            Dim aFields = Enumerable.Range(0, maColumns.GetLength(0)).Select(Function(i) maColumns(i, 1)).ToList()
            sBody &= "<table id=""ctl00_wa_tblStdReport"">" & vbLf & "<tr><th>Date</th>" & String.Concat(Enumerable.Range(0, aFields.Count).Select(Function(i) "<td>" & Request.Encode(maColumns(i, 0)) & "</td>")) & "</tr>" & vbLf
            For Each oDay As XElement In aDays
                sBody &= Cells("td", {DateOf(oDay).ToString("dd-MMM-yyyy", moInvariant)}.Concat(aFields.Select(Function(f) Money(Amount(oDay, f)))))
            Next
            sBody &= Cells("td", {"Total"}.Concat(aFields.Select(Function(f) Money(aDays.Sum(Function(x) Amount(x, f)))))) & "</table>"
        End If
        q.Page("ClearView - Monthly Accounting", sBody)
    End Sub

    Private Sub Deposits(q As Request, oServer As Server)
        Dim d As Date? = DateParam(q, "date")
        Dim aDeposits = Days(Store(oServer, q.Param("store")), d, d).SelectMany(Function(x) x.Elements("Deposit")).ToList()
        Dim sRows As String = Cells("th", {"Date", "Sequence", "Cash", "Foreign Cash", "Total", "Bag Label", "Prepared By"})
        For Each x As XElement In aDeposits
            sRows &= Cells("td", {d.Value.ToString("dd-MMM-yyyy", moInvariant), x.@seq, Money(Amount(x, "cash")), Money(Amount(x, "foreign")), Money(Amount(x, "cash") + Amount(x, "foreign")), x.@bag, x.@by})
        Next
        sRows &= Cells("td", {"TOTAL", "", Money(aDeposits.Sum(Function(x) Amount(x, "cash"))), Money(aDeposits.Sum(Function(x) Amount(x, "foreign"))), Money(aDeposits.Sum(Function(x) Amount(x, "cash") + Amount(x, "foreign"))), "", ""})
        q.Page("ClearView - Deposits", "<h1>Deposits</h1>" & vbLf & "<table id=""ctl00_wa_tblStdReport"">" & vbLf & sRows & "</table>")
    End Sub

    Private Sub Donations(q As Request, oServer As Server)
        Dim aDays = Days(Store(oServer, q.Param("store")), DateParam(q, "stdDateStart"), DateParam(q, "stdDateEnd"))
        Dim sRows As String = Cells("td", {"Rebate List"}) & Cells("td", {"Store " & q.Param("store") & ", " & q.Param("stdDateStart") & " - " & q.Param("stdDateEnd")}) &
            Cells("td", {"Date", "Description", "Cashier", "Register", "Total"})
        For Each oDay As XElement In aDays
            For Each x As XElement In oDay.Elements("Donation")
                sRows &= Cells("td", {DateOf(oDay).ToString("dd-MMM-yyyy", moInvariant), x.@description, x.@cashier, x.@register, Money(Amount(x, "total"))})
            Next
        Next
        sRows &= Cells("td", {"TOTAL", "", "", "", Money(aDays.SelectMany(Function(x) x.Elements("Donation")).Sum(Function(x) Amount(x, "total")))})
        q.Page("ClearView - Rebates", "<h1>Rebates</h1>" & vbLf & "<table id=""ctl00_wa_tblStdReport"">" & vbLf & sRows & "</table>")
    End Sub

    Private Shared Function Invoice(oServer As Server, sKey As String) As XElement
        Return oServer.Data.Elements("Invoice").FirstOrDefault(Function(x) x.@key = sKey)
    End Function

    Private Shared Function InvoiceTotal(x As XElement) As Decimal
        Return x.Elements("Category").Sum(Function(c) Amount(c, "amount")) + Amount(x, "tax1") + Amount(x, "tax3")
    End Function

    Private Sub InvoiceList(q As Request, oServer As Server)
        Dim dStart As Date? = DateParam(q, "InvDate"), dEnd As Date? = DateParam(q, "InvdateTo")
        Dim aInvoices = oServer.Data.Elements("Invoice").Where(Function(x) x.@store = q.Param("dstStore") AndAlso x.@supplier = q.Param("dstSupName") AndAlso
            dStart IsNot Nothing AndAlso dEnd IsNot Nothing AndAlso DateOf(x) >= dStart.Value AndAlso DateOf(x) <= dEnd.Value).OrderBy(Function(x) DateOf(x)).ToList()
        Dim sRows As String = Cells("th", {"Invoice", "Supplier", "Store", "Invoice Date", "Received", "Status", "Total"})
        For Each x As XElement In aInvoices
            Dim sSupplier As String = oServer.Data.Elements("Supplier").First(Function(s) s.@id = x.@supplier).@name
            sRows &= "<tr><td>" & Request.Encode(x.@number) & "</td><td>" & Request.Encode(sSupplier) & "</td><td>" & x.@store & "</td><td>" & DateOf(x).ToString("MMM dd, yyyy", moInvariant) &
                "</td><td>" & If(x.@status = "Open", "", DateOf(x).ToString("MMM dd, yyyy", moInvariant)) & "</td><td>" & Request.Encode(x.@status) & "</td><td><a href=""javascript:openInvoice(" & x.@key & ")"">" & Money(InvoiceTotal(x)) & "</a></td></tr>" & vbLf
        Next
        sRows &= "<tr><td colspan=""7"">Page 1 of 1</td></tr>"
        q.Page("ClearView - Invoice List", "<h1>Invoices</h1>" & vbLf & "<table id=""ctl00_wa_gvList"">" & vbLf & sRows & "</table>")
    End Sub

    ''' <summary>An open invoice shows its taxes in inputs, one put away shows them as text.</summary>
    Private Sub InvoiceTaxes(q As Request, x As XElement)
        If x Is Nothing Then q.Page("ClearView - Invoice", "<p>No such invoice.</p>", 404) : Return
        Dim sTax1 As String = Amount(x, "tax1").ToString("0.00", moInvariant), sTax3 As String = Amount(x, "tax3").ToString("0.00", moInvariant)
        Dim sTaxes As String = If(x.@status = "Open",
            "<tr><td>Tax 1</td><td><input id=""ctl00_wa_Tax1"" name=""Tax1"" value=""" & sTax1 & """></td></tr><tr><td>Tax 3</td><td><input id=""ctl00_wa_Tax3"" name=""Tax3"" value=""" & sTax3 & """></td></tr>",
            "<tr><td>Tax 1</td><td id=""ctl00_wa_tdTax1"">" & sTax1 & "</td></tr><tr><td>Tax 3</td><td id=""ctl00_wa_tdTax3"">" & sTax3 & "</td></tr>")
        q.Page("ClearView - Invoice " & x.@number, "<h1>Invoice " & Request.Encode(x.@number) & " (" & Request.Encode(x.@status) & ")</h1>" & vbLf & "<table>" & sTaxes & "<tr><td>Total</td><td>" & Money(InvoiceTotal(x)) & "</td></tr></table>")
    End Sub

    Private Sub InvoiceCategories(q As Request, x As XElement)
        If x Is Nothing Then q.Page("ClearView - Invoice", "<p>No such invoice.</p>", 404) : Return
        Dim sRows As String = Cells("th", {"Category", "Value"})
        For Each c As XElement In x.Elements("Category")
            sRows &= Cells("td", {c.@name, "$" & Money(Amount(c, "amount"))})
        Next
        q.Page("ClearView - Invoice Categories", "<table id=""ctl00_wa_tblcat"">" & vbLf & sRows & "</table>")
    End Sub
End Class
