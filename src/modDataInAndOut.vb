Public Module modDataInAndOut
    ''' <summary>
    ''' Module-wide configuration holder. The configuration load and save functions in this module
    ''' take a GlobalConfiguration_struc as a ByRef argument and do not read this field themselves,
    ''' while GetMyConfiguration and SaveMyConfiguration work on goMyConfiguration, so filling and
    ''' passing this field is up to the caller.
    ''' </summary>
    Public GlobalConfiguration As GlobalConfiguration_struc
    ''' <summary>
    ''' Source label written with each error-log entry from this module.
    ''' </summary>
    Private msModuleName As String = "modDataInAndOut"
    ''' <summary>
    ''' In-memory copy of one tblAccountingSummary row, for one store and one entry date.
    ''' RelatingCompany holds the store it belongs to, filled by GetMyAccountSummary.
    ''' </summary>
    Public Structure AccountingSummary_struc
        ''' <summary>
        ''' Key of the tblAccountingSummary row. GetMyAccountSummary selects by this value and never
        ''' assigns it, so the caller sets it first and it is unchanged after the load.
        ''' </summary>
        Dim ID As Long
        ''' <summary>
        ''' Store key. GetMyAccountSummary fills it from the row and then copies it into
        ''' RelatingCompany.ID, so the store and chart that end up in RelatingCompany follow this
        ''' value.
        ''' </summary>
        Dim tblCompanies_ID As Long
        ''' <summary>
        ''' Import_Date, Export_Date and Entry_Date are filled in GetMyAccountSummary from the
        ''' column text through ReturnNothingIfNull and converted to DateTime on assignment.
        ''' </summary>
        Dim Import_Date As DateTime
        ''' <summary>
        ''' Read straight from the reader object in GetMyAccountSummary, without ToString.
        ''' UpdateExportedFlag is the function in this module that changes this column for a stored
        ''' row, together with Export_Date.
        ''' </summary>
        Dim Exported As Boolean
        Dim Export_Date As DateTime
        ''' <summary>
        ''' Together with tblCompanies_ID this identifies a day's summary: DeleteExistingRow removes
        ''' stored rows of the same store whose Entry_Date equals the imported date before
        ''' SaveMyAccountingSummary inserts the replacement.
        ''' </summary>
        Dim Entry_Date As DateTime
        ''' <summary>
        ''' The Double amounts from here on are filled in GetMyAccountSummary from the column text
        ''' through MakeZeroIfNull. SaveMyAccountingSummary inserts most of the same columns, but it
        ''' reads them from a DataRow rather than from this structure.
        ''' </summary>
        Dim Sales_Net As Double
        Dim Sales_Product As Double
        Dim Sales_Non_Product As Double
        Dim HST As Double
        Dim GST As Double
        ''' <summary>
        ''' The chart of accounts has no TVQ group of its own; GL_AccountNumberFromDescription sends
        ''' the label TVQ to the PST accounts.
        ''' </summary>
        Dim TVQ As Double
        Dim CountedCash As Double
        Dim ForeignCash As Double
        Dim Sales_Total As Double
        Dim Sales_Interac As Double
        Dim Flash As Double
        Dim Sales_Visa As Double
        Dim Sales_MasterCard As Double
        Dim Sales_Amex As Double
        Dim JCB As Double
        Dim GiftCertificate As Double
        Dim Sales_Gift_Card As Double
        Dim Sales_Visa_Mobile As Double
        Dim Sales_MasterCard_Mobile As Double
        Dim Sales_Amex_Mobile As Double
        Dim McDelivery As Double
        Dim Uber As Double
        Dim UberRefund As Double
        Dim SkipTheDishes As Double
        Dim OtherCreditSales As Double
        Dim Sales_Gift_Card_Other As Double
        Dim Donation As Double
        Dim Deposit As Double
        Dim OverShort As Double
        Dim InteracMobile As Double
        ''' <summary>
        ''' Filled in place by GetMyCompany through ByRef, which in turn fills
        ''' RelatingCompany.RelatingChartOfAccounts, so one summary load yields the summary, its
        ''' store and that store's chart together.
        ''' </summary>
        Dim RelatingCompany As Company_Struc
        Dim TotalCreditSales As Double
        Dim OperatingSupplies As Double
        Dim FoodItems As Double
        Dim PaperItems As Double
        Dim Premiums As Double
        Dim McDonation As Double
        Dim DoorDash As Double
        Dim DoorDashCredit As Double
        Dim OtherPayments As Double
    End Structure
    ''' <summary>
    ''' One cash deposit of a daily summary. tblAccountingSummary_ID links it to the summary row.
    ''' </summary>
    Public Structure AccountingSummaryDeposit_struc
        ''' <summary>
        ''' Row key in tblAccountingSummaryCashDeposits. SaveMyAccountingSummaryDeposit sets it from
        ''' the new row after its insert.
        ''' </summary>
        Dim ID As Long
        ''' <summary>
        ''' Must hold the parent summary's key before the deposit is saved; SaveMyAccountingSummary
        ''' hands that key back through its ID argument. GetMyAccountSummaryDeposits finds deposits
        ''' by this column.
        ''' </summary>
        Dim tblAccountingSummary_ID As Long
        ''' <summary>
        ''' Declared as text. SaveMyAccountingSummaryDeposit stores it as given, while
        ''' GetMyAccountSummaryDeposits uses the stored value only to order the rows it reads.
        ''' </summary>
        Dim SequenceNumber As String
        Dim Cash As Double
        Dim ForeignCash As Double
        ''' <summary>
        ''' Stored as the caller set it; no function in this module computes it from Cash and
        ''' ForeignCash.
        ''' </summary>
        Dim Total As Double
        Dim BagLabelCode As String
        Dim PreparedBy As String
    End Structure
    ''' <summary>
    ''' One donation of a daily summary, linked through tblAccountingSummary_ID.
    ''' </summary>
    Public Structure AccountingSummaryDonation_struc
        Dim ID As Long
        ''' <summary>
        ''' Parent summary's key. SaveMyAccountingSummaryDonation writes it as given, and the
        ''' donation row's own new key comes back in ID.
        ''' </summary>
        Dim tblAccountingSummary_ID As Long
        Dim Description As String
        Dim Cashier As String
        Dim CashNumber As String
        Dim Total As Double
    End Structure
    ''' <summary>
    ''' Supplier invoice header. RowID is the key used to find an invoice already imported. Details
    ''' holds its category lines in SortOrder order.
    ''' </summary>
    Public Structure SyvanixInvoice_struc
        ''' <summary>
        ''' Invoice key. GetMySyvanixInvoice selects the header and its lines by this value, and
        ''' SaveMySyvanixInvoiceDetails expects the same value as its InvoiceID for each line.
        ''' </summary>
        Dim ID As Long
        Dim tblCompanies_ID As Long
        Dim ImportDate As DateTime
        Dim InvoiceNumber As String
        Dim InvoiceDate As DateTime
        ''' <summary>
        ''' The invoice date kept as received text beside InvoiceDate. The import insert and update
        ''' store InvoiceDate with its date part only, while this text is written unchanged.
        ''' </summary>
        Dim InvoiceDateText As String
        Dim Status As String
        Dim InvoiceTotal As Double
        ''' <summary>
        ''' Two writers in this module change the stored column: UpdateExportedFlag when called with
        ''' tblSyvanixInvoices as its table, and UpdateMySyvanixInvoice on a re-import.
        ''' </summary>
        Dim Exported As Boolean
        Dim Export_Date As DateTime
        ''' <summary>
        ''' Filled through ReturnNothingIfNull and converted to Long on assignment. GetOneValue puts
        ''' a numeric RowID into its SQL unquoted, so the import lookup compares it as a number.
        ''' </summary>
        Dim RowID As Long
        Dim GST As Double
        Dim PST As Double
        ''' <summary>
        ''' Each ReDim Preserve in GetMySyvanixInvoice sets the array's exact size, so after a load
        ''' it holds one element per joined row, index 0 first, whatever size it had before.
        ''' </summary>
        Dim Details() As SyvanixInvoiceDetails_struc
        Dim RelatingCompany As Company_Struc
    End Structure
    ''' <summary>
    ''' One category line of an invoice. GetMySyvanixInvoice fills ID, Category and Amount from the
    ''' joined row; tblSyvanixInvoices_ID is written by SaveMySyvanixInvoiceDetails but not filled
    ''' on load.
    ''' </summary>
    Public Structure SyvanixInvoiceDetails_struc
        Dim ID As Long
        Dim tblSyvanixInvoices_ID As Long
        ''' <summary>
        ''' Free text that GL_AccountNumberFromDescription matches without regard to case, and that
        ''' SaveMySyvanixInvoiceDetails passes to SyvanixSortOrder to set the stored SortOrder.
        ''' </summary>
        Dim Category As String
        Dim Amount As Double
    End Structure
    ''' <summary>
    ''' Per-store mapping of each payment type, tax and invoice category to ledger accounts. Most
    ''' entries come as a set of _Check, _Credit, _Debit and _Name.
    ''' </summary>
    Public Structure ChartOfAccount_struc
        ''' <summary>
        ''' Chart row key. SaveMyChartOfAccounts inserts when it is 0 and writes the new key back;
        ''' GetMyChartOfAccounts replaces it from the row it reads, including when the lookup went
        ''' by company.
        ''' </summary>
        Dim ID As Long
        ''' <summary>
        ''' chkSales and chkGiftCardsOnly are read from the column object directly and saved through
        ''' ObjectToDatabase, like most Check members.
        ''' </summary>
        Dim chkSales As Boolean
        Dim chkGiftCardsOnly As Boolean
        Dim Prefix As String
        ''' <summary>
        ''' Loaded through ToString and DatabaseToForm, so the column's text is what VB converts to
        ''' Boolean on assignment.
        ''' </summary>
        Dim MultipleDailyCashDeposits As Boolean
        ''' <summary>
        ''' Lookup key when GetMyChartOfAccounts runs with LoadByCompanyID set, which is how
        ''' GetMyCompany and GL_AccountNumberFromDescription call it. The loader does not read this
        ''' column back, so it keeps whatever the caller set.
        ''' </summary>
        Dim tblCompanies_ID As Long
        ''' <summary>
        ''' Each group below pairs Credit and Debit account text with a Name label and a Check flag.
        ''' GetMyChartOfAccounts fills the text members through ToString and DatabaseToForm, so a
        ''' NULL column arrives as an empty string instead of raising.
        ''' </summary>
        Dim Interac_Credit As String
        Dim Interac_Debit As String
        Dim Visa_Credit As String
        Dim Visa_Debit As String
        Dim MasterCard_Credit As String
        Dim MasterCard_Debit As String
        Dim Amex_Credit As String
        Dim Amex_Debit As String
        Dim Visa_Credit_Mobile As String
        Dim Visa_Debit_Mobile As String
        Dim MasterCard_Credit_Mobile As String
        Dim MasterCard_Debit_Mobile As String
        Dim Amex_Credit_Mobile As String
        Dim Amex_Debit_Mobile As String
        Dim Gift_Card_Credit As String
        Dim Gift_Card_Debit As String
        Dim Gift_Card_Name As String
        Dim Cash_Credit As String
        Dim Cash_Debit As String
        Dim OverShort_Credit As String
        Dim OverShort_Debit As String
        Dim McDelivery_Credit As String
        Dim McDelivery_Debit As String
        Dim Deposit1_Credit As String
        ''' <summary>
        ''' Deposit1 is the one group with two name members; both go through the same load and save
        ''' paths as the other text members.
        ''' </summary>
        Dim Deposit1_Name As String
        Dim Deposit1_Name2 As String
        Dim Deposit1_Check As Boolean
        Dim Deposit2_Credit As String
        Dim Deposit3_Credit As String
        Dim Deposit4_Credit As String
        Dim Deposit5_Credit As String
        Dim Deposit6_Credit As String
        Dim Deposit1_Debit As String
        Dim Deposit2_Debit As String
        Dim Deposit3_Debit As String
        Dim Deposit4_Debit As String
        Dim Deposit5_Debit As String
        Dim Deposit6_Debit As String
        Dim Interac_Name As String
        Dim Visa_Name As String
        Dim MasterCard_Name As String
        Dim Amex_Name As String
        Dim Visa_Name_Mobile As String
        Dim MasterCard_Name_Mobile As String
        Dim Amex_Name_Mobile As String
        Dim Gift_Card_Check As Boolean
        Dim Cash_Name As String
        Dim OverShort_Name As String
        Dim McDelivery_Name As String
        Dim OtherPayments_Credit As String
        Dim OtherPayments_Debit As String
        Dim OtherPayments_Name As String
        Dim OtherPayments_Check As Boolean
        Dim Interac_Check As Boolean
        Dim Visa_Check As Boolean
        Dim MasterCard_Check As Boolean
        Dim Amex_Check As Boolean
        Dim Visa_Check_Mobile As Boolean
        Dim MasterCard_Check_Mobile As Boolean
        Dim Amex_Check_Mobile As Boolean
        Dim Cash_Check As Boolean
        Dim OverShort_Check As Boolean
        Dim OtherCreditSales_Check As Boolean
        Dim OtherCreditSales_Credit As String
        Dim OtherCreditSales_Debit As String
        Dim OtherCreditSales_Name As String
        Dim McDelivery_Check As Boolean
        ''' <summary>
        ''' FoodItems, PaperItems, OperatingSupplies, NonProduct and Premiums are the category
        ''' groups that GL_AccountNumberFromDescription picks from, each reachable through an
        ''' English label and a French one.
        ''' </summary>
        Dim FoodItems_Credit As String
        Dim FoodItems_Debit As String
        Dim FoodItems_Name As String
        Dim FoodItems_Check As Boolean
        Dim PaperItems_Credit As String
        Dim PaperItems_Debit As String
        Dim PaperItems_Name As String
        Dim PaperItems_Check As Boolean
        Dim OperatingSupplies_Credit As String
        Dim OperatingSupplies_Debit As String
        Dim OperatingSupplies_Name As String
        Dim OperatingSupplies_Check As Boolean
        Dim NonProduct_Credit As String
        Dim NonProduct_Debit As String
        Dim NonProduct_Name As String
        Dim NonProduct_Check As Boolean
        Dim Premiums_Credit As String
        Dim Premiums_Debit As String
        Dim Premiums_Name As String
        Dim Premiums_Check As Boolean
        ''' <summary>
        ''' GL_AccountNumberFromDescription returns these for both the GST and the TPS label.
        ''' </summary>
        Dim GST_Credit As String
        Dim GST_Debit As String
        Dim GST_Name As String
        Dim GST_Check As Boolean
        ''' <summary>
        ''' GL_AccountNumberFromDescription returns these for both the PST and the TVQ label.
        ''' </summary>
        Dim PST_Credit As String
        Dim PST_Debit As String
        Dim PST_Name As String
        Dim PST_Check As Boolean
        ''' <summary>
        ''' Reached in GL_AccountNumberFromDescription through the label HST only.
        ''' </summary>
        Dim HST_Credit As String
        Dim HST_Debit As String
        Dim HST_Name As String
        Dim HST_Check As Boolean
        Dim Uber_Credit As String
        Dim Uber_Debit As String
        Dim Uber_Name As String
        Dim Uber_Check As Boolean
        Dim SkipTheDishes_Credit As String
        Dim SkipTheDishes_Debit As String
        Dim SkipTheDishes_Name As String
        Dim SkipTheDishes_Check As Boolean
        Dim Donation_Credit As String
        Dim Donation_Debit As String
        Dim Donation_Name As String
        Dim Donation_Check As Boolean
        Dim McDonation_Credit As String
        Dim McDonation_Debit As String
        Dim McDonation_Name As String
        Dim McDonation_Check As Boolean
        ''' <summary>
        ''' SummaryProducts and SummaryNonProducts are loaded through DatabaseToForm for every
        ''' member, Check included, so their Check columns convert from text.
        ''' </summary>
        Dim SummaryProducts_Credit As String
        Dim SummaryProducts_Debit As String
        Dim SummaryProducts_Name As String
        Dim SummaryProducts_Check As Boolean
        Dim SummaryNonProducts_Credit As String
        Dim SummaryNonProducts_Debit As String
        Dim SummaryNonProducts_Name As String
        Dim SummaryNonProducts_Check As Boolean
        ''' <summary>
        ''' Loaded with the rest of the chart, but saved by a separate UPDATE keyed on the chart's
        ''' ID, so these values can be stored only once the chart row exists.
        ''' </summary>
        Dim SyvanixBank_Credit As String
        Dim SyvanixBank_Debit As String
        Dim SyvanixBank_Name As String
        Dim SyvanixBank_Check As Boolean
        Dim SyvanixGST_Credit As String
        Dim SyvanixGST_Debit As String
        Dim SyvanixGST_Name As String
        Dim SyvanixGST_Check As Boolean
        Dim SyvanixPST_Credit As String
        Dim SyvanixPST_Debit As String
        Dim SyvanixPST_Name As String
        Dim SyvanixPST_Check As Boolean
        Dim SyvanixHST_Credit As String
        Dim SyvanixHST_Debit As String
        Dim SyvanixHST_Name As String
        Dim SyvanixHST_Check As Boolean
        Dim DifferenceEnable As Boolean
        Dim Difference As Boolean
        ''' <summary>
        ''' Stored in the columns Difference_Debit and Difference_Credit; the member names leave out
        ''' the underscore.
        ''' </summary>
        Dim DifferenceDebit As String
        Dim DifferenceCredit As String
        Dim DifferenceDescription As String

        ''' <summary>
        ''' DoorDash_Check is loaded from its text through DatabaseToForm, unlike most Check
        ''' members, which take the column object directly.
        ''' </summary>
        Dim DoorDash_Check As Boolean
        Dim DoorDash_Credit As String
        Dim DoorDash_Debit As String
        Dim DoorDash_Name As String

        Dim InteracMobile_Check As Boolean
        Dim InteracMobile_Credit As String
        Dim InteracMobile_Debit As String
        Dim InteracMobile_Name As String

    End Structure
    ''' <summary>
    ''' Per-user sign-in for the reporting service. The password is held decrypted here and stored
    ''' encrypted.
    ''' </summary>
    Public Structure ClearViewCredentials_struc
        ''' <summary>
        ''' 0 makes SaveClearViewCredentials insert and write back the new key.
        ''' LoadClearViewCredentials fills it from the row, so reloaded entries update their own
        ''' rows when saved.
        ''' </summary>
        Dim ID As Long
        Dim ClearViewUserName As String
        ''' <summary>
        ''' An empty stored value is loaded as an empty string without going through DecryptString;
        ''' any other stored value is decrypted on load.
        ''' </summary>
        Dim ClearViewPassword As String
        Dim ClearViewSupName As String
    End Structure
    ''' <summary>
    ''' RelatingChartOfAccounts is loaded by GetMyCompany from tblChartOfAccount using this
    ''' company's ID.
    ''' </summary>
    Public Structure Company_Struc
        ''' <summary>
        ''' GetMyCompany selects by this value, so it must be set before loading. When it is 0,
        ''' SaveMyCompany first looks the store up by Reference_Number before choosing between
        ''' insert and update.
        ''' </summary>
        Dim ID As Long
        ''' <summary>
        ''' Loaded through MakeZeroIfNull from the column text, and saved as the Integer itself,
        ''' without ObjectToString.
        ''' </summary>
        Dim Unique_Number As Integer
        Dim Company_Name As String
        ''' <summary>
        ''' Acts as a second key: SaveMyCompany matches it exactly against stored rows when ID is 0.
        ''' If two stored rows share a reference number, the lookup takes the last one read and
        ''' updates that row.
        ''' </summary>
        Dim Reference_Number As String
        Dim Clearview_Name As String
        Dim Credit_Account As String
        Dim Gift_Card_Account As String
        Dim Path_Import As String
        Dim Path_Export As String
        Dim RelatingChartOfAccounts As ChartOfAccount_struc
    End Structure
    ''' <summary>
    ''' Selects the conversion done by DatabaseToForm.
    ''' </summary>
    Public Enum DataTypeToReturn
        ''' <summary>
        ''' The default when the argument is left out, which is how every call to DatabaseToForm in
        ''' this module is written.
        ''' </summary>
        String_e = 0
        Date_e = 1
        Number_e = 2
    End Enum
    ''' <summary>
    ''' Mirrors the single tblConfiguration row. ClearViewCredentials is filled only when
    ''' ClearViewMultiUser is set.
    ''' </summary>
    Public Structure GlobalConfiguration_struc
        ''' <summary>
        ''' SaveGlobalConfiguration branches on this value: 0 inserts and takes the new key, any
        ''' other value updates the row with that key.
        ''' </summary>
        Dim ID As Long
        ''' <summary>
        ''' Sized by LoadClearViewCredentials to one element per stored credential row;
        ''' SaveGlobalConfiguration walks it only when ClearViewMultiUser is set.
        ''' </summary>
        Dim ClearViewCredentials() As ClearViewCredentials_struc
        Dim ClearViewUserName As String
        Dim ClearViewPassword As String
        Dim ClearViewSupName As String
        ''' <summary>
        ''' Governs both directions: with it set, LoadGlobalConfiguration also needs credential rows
        ''' to report success, and SaveGlobalConfiguration also saves every credential entry.
        ''' </summary>
        Dim ClearViewMultiUser As Boolean
        ''' <summary>
        ''' Sent by SaveGlobalConfiguration as the caller set it. LoadGlobalConfiguration does not
        ''' read this column, so a loaded structure keeps its earlier value here.
        ''' </summary>
        Dim PresentVersion As String
    End Structure
    ''' <summary>
    ''' For String_e, both Nothing and DBNull become an empty string, and anything else becomes its
    ''' ToString. Number_e goes through MakeZeroIfNull. Most callers pass dr(...).ToString, where
    ''' DBNull has already turned into an empty string.
    ''' </summary>
    Public Function DatabaseToForm(oValue As Object, Optional ReturnedType As DataTypeToReturn = DataTypeToReturn.String_e) As Object
        Dim oResult As Object = Nothing

        Try
            Select Case ReturnedType
                Case DataTypeToReturn.String_e
                    oResult = ""
                    ' ReferenceEquals catches Nothing before ToString is reached, since calling
                    ' ToString on Nothing would raise.
                    If ReferenceEquals(oValue, Nothing) Then
                        oResult = ""
                    Else
                        ' DBNull.Value is an object, not Nothing, so the first test lets it
                        ' through and this second test maps it to an empty string.
                        If IsDBNull(oValue) Then
                            oResult = ""
                        Else
                            ' Example: the Boolean True becomes the text "True", which a Boolean
                            ' member later accepts back on assignment.
                            oResult = oValue.ToString
                        End If
                    End If


                Case DataTypeToReturn.Number_e
                    ' The result is whatever MakeZeroIfNull returns for this input with an empty
                    ' second argument, the same form of call used throughout the module.
                    oResult = MakeZeroIfNull(oValue, "")



            End Select
        Catch ex As Exception
            ' The function still returns after logging, with oResult holding whatever it had been
            ' set to when the exception occurred.
            WriteToErrorLog(msModuleName, "DatabaseToForm", ex.Message, Erl)
        End Try

        ' Returned as Object. GetMyChartOfAccounts assigns it to String and Boolean members, and
        ' VB converts it at that point, which is how "True" and "False" text becomes a Boolean for
        ' the Check members read this way.
        Return oResult

    End Function



    ''' <summary>
    ''' Fills a company by its ID and then loads its chart of accounts by company ID. The result is
    ''' True only when the company row is found and the chart loads. Errors go only to the debug
    ''' output and give False.
    ''' </summary>
    Public Function GetMyCompany(ByRef MyStructure As Company_Struc) As Boolean
        ' False stays the result unless a row is found and the chart load below also succeeds.
        GetMyCompany = False

        Dim cmdDB As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader

        Try
            Dim sSQL As String = ""

            sSQL = sSQL & " SELECT * "
            sSQL = sSQL & " FROM tblCompanies  "
            ' Only MyStructure.ID selects the row. It is a Long, so it goes into the SQL as plain
            ' digits.
            sSQL = sSQL & " WHERE (((tblCompanies.ID)=" & MyStructure.ID & ")) "

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            dr = cmdDB.ExecuteReader

            ' With no row, nothing below runs, the structure keeps its earlier values and the
            ' result stays False.
            If dr.HasRows Then
                Do While dr.Read

                    ' ToString first turns a NULL into an empty string, so MakeZeroIfNull receives
                    ' text and the Integer member takes its result on assignment.
                    MyStructure.Unique_Number = MakeZeroIfNull(dr("Unique_Number").ToString, "")
                    ' The text columns are read through ToString only, so each NULL becomes an
                    ' empty string instead of raising.
                    MyStructure.Clearview_Name = dr("Clearview_Name").ToString
                    MyStructure.Company_Name = dr("Company_Name").ToString
                    MyStructure.Credit_Account = dr("Credit_Account").ToString
                    MyStructure.Gift_Card_Account = dr("Gift_Card_Account").ToString
                    MyStructure.Path_Export = dr("Path_Export").ToString
                    MyStructure.Path_Import = dr("Path_Import").ToString
                    MyStructure.Reference_Number = dr("Reference_Number").ToString

                    ' The chart is looked up through the company ID, not through a chart ID.
                    MyStructure.RelatingChartOfAccounts.tblCompanies_ID = MyStructure.ID
                    ' True selects the chart by tblCompanies_ID. The chart fills
                    ' RelatingChartOfAccounts in place through ByRef, so a store loaded here
                    ' carries its accounts without a second call by the caller.
                    If GetMyChartOfAccounts(MyStructure.RelatingChartOfAccounts, True) Then
                        GetMyCompany = True
                    End If


                Loop 'While dr.Read
            End If 'If dr.HasRows Then
        Catch ex As Exception
            ' Unlike most functions in this module, the message goes only to the debug output; the
            ' caller sees False with no error-log entry.
            Debug.Print(ex.Message)
        Finally
            ' dr is tested first because ExecuteReader may have thrown before dr was ever
            ' assigned.
            If dr IsNot Nothing Then dr.Close()
            cmdDB.Dispose()
            cmdDB = Nothing
            dr = Nothing
        End Try

    End Function


    ''' <summary>
    ''' Loads the configuration row with ID 1 into MyStructure and, in multi-user mode, the
    ''' credential list as well. A missing row resets ID and the text fields instead of failing. The
    ''' result is True in single-user mode whenever no exception occurs, and in multi-user mode only
    ''' when LoadClearViewCredentials finds at least one row; exceptions go to the error log.
    ''' </summary>
    Public Function LoadGlobalConfiguration(ByRef MyStructure As GlobalConfiguration_struc) As Boolean
        LoadGlobalConfiguration = False

        Dim cmdDB As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader

        Try

            Dim sSQL As String = ""

            sSQL &= " SELECT * "
            sSQL &= " FROM tblConfiguration  "
            ' Configuration is a single row with ID 1.
            sSQL &= " WHERE (((tblConfiguration.ID)=1)) "

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            dr = cmdDB.ExecuteReader

            If dr.HasRows Then
                Do While dr.Read

                    ' ID comes through MakeZeroIfNull from the column text; given the WHERE clause
                    ' above, a found row gives 1.
                    MyStructure.ID = MakeZeroIfNull(dr("ID").ToString, "")
                    MyStructure.ClearViewSupName = dr("ClearViewSupName").ToString
                    MyStructure.ClearViewUserName = dr("ClearViewUserName").ToString
                    ' The Yes/No column arrives as the text True or False and is converted to
                    ' Boolean on assignment.
                    MyStructure.ClearViewMultiUser = dr("ClearViewMultiUser").ToString

                    ' An empty stored password stays empty instead of going to DecryptString. In
                    ' VB a Nothing case matches an empty string, so both cases cover the same
                    ' input.
                    Select Case dr("ClearViewPassword").ToString
                        Case Nothing
                            MyStructure.ClearViewPassword = ""
                        Case ""
                            MyStructure.ClearViewPassword = ""
                        Case Else
                            ' The column is read a second time for DecryptString; it holds the
                            ' same text the Select Case just tested.
                            MyStructure.ClearViewPassword = DecryptString(dr("ClearViewPassword").ToString)
                    End Select

                Loop 'While dr.Read
            Else

                ' Without a row, ID 0 makes the next SaveGlobalConfiguration insert one.
                ' ClearViewMultiUser keeps whatever the caller's structure held.
                MyStructure.ID = 0
                ' Cleared so values from an earlier load do not survive when the table has no
                ' configuration row.
                MyStructure.ClearViewSupName = ""
                MyStructure.ClearViewUserName = ""
                MyStructure.ClearViewPassword = ""

            End If 'If dr.HasRows Then

            ' In multi-user mode the load succeeds only if at least one credential row exists.
            If MyStructure.ClearViewMultiUser Then
                'GET MY USERS 
                If LoadClearViewCredentials(MyStructure) Then
                    LoadGlobalConfiguration = True
                End If
            Else
                LoadGlobalConfiguration = True
            End If


        Catch ex As Exception
            ' After an exception the result stays False, even if the row and some credentials were
            ' already read into the structure.
            WriteToErrorLog(msModuleName, "LoadGlobalConfiguration", ex.Message, Erl)
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
            dr = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Loads every stored credential set into MyStructure.ClearViewCredentials, with passwords
    ''' decrypted.
    ''' </summary>
    Public Function LoadClearViewCredentials(ByRef MyStructure As GlobalConfiguration_struc) As Boolean
        LoadClearViewCredentials = False

        Dim cmdDB As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader

        Try

            Dim sSQL As String = ""

            sSQL &= " SELECT * "
            ' No WHERE clause, so every stored credential row is loaded, whichever WindowsUserName
            ' it carries.
            sSQL &= " FROM tblClearViewCredentials  "

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            dr = cmdDB.ExecuteReader

            If dr.HasRows Then
                ' Starts at -1 so the first increment inside the loop gives index 0.
                Dim iCounter As Integer = -1
                Do While dr.Read
                    iCounter += 1
                    ' The array grows by one element per row. Because it is resized on every row,
                    ' it ends with exactly one entry per credential row, even if the caller passed
                    ' a longer array.
                    ReDim Preserve MyStructure.ClearViewCredentials(iCounter)


                    ' As in LoadGlobalConfiguration, an empty stored password is kept empty
                    ' instead of being decrypted.
                    Select Case dr("ClearViewPassword").ToString
                        Case Nothing
                            MyStructure.ClearViewCredentials(iCounter).ClearViewPassword = ""
                        Case ""
                            MyStructure.ClearViewCredentials(iCounter).ClearViewPassword = ""
                        Case Else
                            MyStructure.ClearViewCredentials(iCounter).ClearViewPassword = DecryptString(dr("ClearViewPassword").ToString)
                    End Select


                    ' Keeping the row key lets a later SaveClearViewCredentials on this entry
                    ' update its row instead of inserting a copy.
                    MyStructure.ClearViewCredentials(iCounter).ID = MakeZeroIfNull(dr("ID").ToString, "")
                    MyStructure.ClearViewCredentials(iCounter).ClearViewSupName = dr("ClearViewSupName").ToString
                    MyStructure.ClearViewCredentials(iCounter).ClearViewUserName = dr("ClearViewUserName").ToString

                Loop
                ' With an empty table the result is False and the array stays as it was.
                LoadClearViewCredentials = True
            Else


            End If

        Catch ex As Exception
            ' After an exception the array may already hold some rows, while the result stays
            ' False.
            WriteToErrorLog(msModuleName, "LoadClearViewCredentials", ex.Message, Erl)
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
            dr = Nothing
        End Try

    End Function


    ''' <summary>
    ''' Writes MyStructure to tblConfiguration, inserting a row when ID is 0 and updating that row
    ''' otherwise, then in multi-user mode saves each credential entry. The result is True once the
    ''' configuration statement and the credential loop run without an exception; the Boolean each
    ''' SaveClearViewCredentials call returns does not change it. Errors go to the error log and
    ''' give False.
    ''' </summary>
    Public Function SaveGlobalConfiguration(ByRef MyStructure As GlobalConfiguration_struc) As Boolean
        SaveGlobalConfiguration = False
        Dim cmdDB As New OleDb.OleDbCommand

        Try

            ' ID 0 means there is no configuration row yet, so a new one is inserted.
            Dim bAddNewRecord As Boolean = MyStructure.ID = 0
            Dim sSQL As String = ""
            If bAddNewRecord Then
                sSQL &= " INSERT INTO tblConfiguration "
                ' The five columns, the VALUES placeholders and the AddWithValue calls below share
                ' one order, which OleDb needs because it matches parameters by position rather
                ' than by name.
                sSQL &= "  ([ClearViewUserName], [ClearViewPassword], [ClearViewSupName], [ClearViewMultiUser], [PresentVersion] )"
                sSQL &= " VALUES (@ClearViewUserName, @ClearViewPassword, @ClearViewSupName, @ClearViewMultiUser, @PresentVersion ) "
            Else
                sSQL &= " UPDATE tblConfiguration SET "
                sSQL &= "    [ClearViewUserName] = @ClearViewUserName "
                sSQL &= "  , [ClearViewPassword] = @ClearViewPassword "
                sSQL &= "  , [ClearViewSupName] = @ClearViewSupName "
                sSQL &= "  , [ClearViewMultiUser] = @ClearViewMultiUser "
                sSQL &= "  , [PresentVersion] = @PresentVersion "
                ' The key is a Long, so it goes into the SQL text as plain digits.
                sSQL &= " WHERE [ID]  =  " & MyStructure.ID & "  "
            End If

            cmdDB = New OleDb.OleDbCommand(sSQL, db)

            ' The UPDATE branch lists its SET entries in the same order as the INSERT columns, so
            ' this one set of parameters serves both statements.
            cmdDB.Parameters.AddWithValue("@ClearViewUserName", MyStructure.ClearViewUserName)
            ' The password is held as plain text in memory and encrypted only on its way into the
            ' table. Loading decrypts it.
            cmdDB.Parameters.AddWithValue("@ClearViewPassword", EncryptString(MyStructure.ClearViewPassword))
            cmdDB.Parameters.AddWithValue("@ClearViewSupName", MyStructure.ClearViewSupName)
            cmdDB.Parameters.AddWithValue("@ClearViewMultiUser", MyStructure.ClearViewMultiUser)
            cmdDB.Parameters.AddWithValue("@PresentVersion", MyStructure.PresentVersion)

            cmdDB.ExecuteNonQuery()

            If bAddNewRecord Then
                ' Written back so a second save of the same structure updates the new row instead
                ' of inserting another.
                MyStructure.ID = GetIdFromCommand(cmdDB)
            End If

            If MyStructure.ClearViewMultiUser Then
                ' In multi-user mode ClearViewCredentials must be allocated. Each entry is saved
                ' after the configuration row has been written.
                For iCounter As Integer = 0 To MyStructure.ClearViewCredentials.Length - 1
                    ' Each array element is passed ByRef, so a newly inserted credential gets its
                    ' new key written into the array element itself.
                    SaveClearViewCredentials(MyStructure.ClearViewCredentials(iCounter))
                Next
            End If


            ' Set only after every credential entry has been processed without an exception.
            SaveGlobalConfiguration = True

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SaveGlobalConfiguration", ex.Message, Erl)
            SaveGlobalConfiguration = False
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
        End Try


    End Function
    ''' <summary>
    ''' Writes one credential entry to tblClearViewCredentials, inserting when its ID is 0 and
    ''' otherwise updating the row with that ID. The password is encrypted on the way out and
    ''' WindowsUserName is taken from the current user. The result is True when the statement runs,
    ''' and an inserted row's key is written back into MyStructure.
    ''' </summary>
    Public Function SaveClearViewCredentials(ByRef MyStructure As ClearViewCredentials_struc) As Boolean
        SaveClearViewCredentials = False
        Dim cmdDB As New OleDb.OleDbCommand

        Try

            ' ID 0 means the entry has no row yet, so a new one is inserted; any other entry
            ' updates its own row.
            Dim bAddNewRecord As Boolean = MyStructure.ID = 0
            Dim sSQL As String = ""
            If bAddNewRecord Then
                sSQL &= " INSERT INTO tblClearViewCredentials "
                sSQL &= "  ([ClearViewUserName], [ClearViewPassword], [ClearViewSupName], [WindowsUserName] )"
                ' Four placeholders in column order; the UPDATE branch uses the same order, so one
                ' set of parameters serves both.
                sSQL &= " VALUES (@ClearViewUserName, @ClearViewPassword, @ClearViewSupName, @WindowsUserName ) "
            Else
                sSQL &= " UPDATE tblClearViewCredentials SET "
                sSQL &= "    [ClearViewUserName] = @ClearViewUserName "
                sSQL &= "  , [ClearViewPassword] = @ClearViewPassword "
                sSQL &= "  , [ClearViewSupName] = @ClearViewSupName "
                sSQL &= "  , [WindowsUserName] = @WindowsUserName "
                sSQL &= " WHERE [ID]  =  " & MyStructure.ID & "  "
            End If

            cmdDB = New OleDb.OleDbCommand(sSQL, db)

            cmdDB.Parameters.AddWithValue("@ClearViewUserName", MyStructure.ClearViewUserName)
            ' The structure must hold the plain password, as LoadClearViewCredentials leaves it,
            ' because EncryptString is applied on every save.
            cmdDB.Parameters.AddWithValue("@ClearViewPassword", EncryptString(MyStructure.ClearViewPassword))
            cmdDB.Parameters.AddWithValue("@ClearViewSupName", MyStructure.ClearViewSupName)
            ' WindowsUserName is always written as the user running the program, whichever
            ' credential entry is being saved.
            cmdDB.Parameters.AddWithValue("@WindowsUserName", My.User.Name)

            cmdDB.ExecuteNonQuery()

            If bAddNewRecord Then
                ' After an insert the entry carries its key, so the next save of the same entry
                ' updates its row.
                MyStructure.ID = GetIdFromCommand(cmdDB)
            End If

            SaveClearViewCredentials = True

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SaveClearViewCredentials", ex.Message, Erl)
            SaveClearViewCredentials = False
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Loads a chart by its own ID, or by tblCompanies_ID when LoadByCompanyID is set. The result is
    ''' True even when no row matches, with the structure left as passed. If a store has several
    ''' rows, the last one read wins.
    ''' </summary>
    Public Function GetMyChartOfAccounts(ByRef MyStructure As ChartOfAccount_struc, Optional LoadByCompanyID As Boolean = False) As Boolean
        GetMyChartOfAccounts = False

        Dim cmdDB As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader

        Try

            Dim sSQL As String = ""
            sSQL = sSQL & " SELECT * "
            sSQL = sSQL & " FROM tblChartOfAccount  "
            If LoadByCompanyID Then
                ' Exactly one key is used: tblCompanies_ID when LoadByCompanyID is set, the
                ' chart's own ID otherwise. The other member of MyStructure plays no part in the
                ' query.
                sSQL &= " WHERE (((tblCompanies_ID)=" & MyStructure.tblCompanies_ID & ")) "
            Else
                sSQL = sSQL & " WHERE (((ID)=" & MyStructure.ID & ")) "
            End If

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            dr = cmdDB.ExecuteReader

            ' With no row nothing below is assigned, and the function still goes on to report
            ' True.
            If dr.HasRows Then
                Do While dr.Read

                    ' The chart's own key comes from the row, so after a lookup by company the
                    ' caller learns which chart row was found; tblCompanies_ID is not read back.
                    MyStructure.ID = DatabaseToForm(dr("ID").ToString)

                    MyStructure.Prefix = DatabaseToForm(dr("Prefix").ToString)

                    MyStructure.MultipleDailyCashDeposits = DatabaseToForm(dr("MultipleDailyCashDeposits").ToString)

                    ' Check members read this way take the column object itself, and VB converts
                    ' it to Boolean on assignment.
                    MyStructure.Deposit1_Check = dr("Deposit1_Check")
                    MyStructure.Deposit1_Credit = DatabaseToForm(dr("Deposit1_Credit").ToString)
                    MyStructure.Deposit1_Debit = DatabaseToForm(dr("Deposit1_Debit").ToString)
                    MyStructure.Deposit1_Name = DatabaseToForm(dr("Deposit1_Name").ToString)
                    MyStructure.Deposit1_Name2 = DatabaseToForm(dr("Deposit1_Name2").ToString)

                    MyStructure.Interac_Check = dr("Interac_Check")
                    MyStructure.Interac_Credit = DatabaseToForm(dr("Interac_Credit").ToString)
                    MyStructure.Interac_Debit = DatabaseToForm(dr("Interac_Debit").ToString)
                    MyStructure.Interac_Name = DatabaseToForm(dr("Interac_Name").ToString)

                    MyStructure.Visa_Check = dr("Visa_Check")
                    MyStructure.Visa_Credit = DatabaseToForm(dr("Visa_Credit").ToString)
                    MyStructure.Visa_Debit = DatabaseToForm(dr("Visa_Debit").ToString)
                    MyStructure.Visa_Name = DatabaseToForm(dr("Visa_Name").ToString)

                    MyStructure.MasterCard_Check = dr("MasterCard_Check")
                    MyStructure.MasterCard_Credit = DatabaseToForm(dr("MasterCard_Credit").ToString)
                    MyStructure.MasterCard_Debit = DatabaseToForm(dr("MasterCard_Debit").ToString)
                    MyStructure.MasterCard_Name = DatabaseToForm(dr("MasterCard_Name").ToString)

                    MyStructure.Amex_Check = dr("Amex_Check")
                    MyStructure.Amex_Credit = DatabaseToForm(dr("Amex_Credit").ToString)
                    MyStructure.Amex_Debit = DatabaseToForm(dr("Amex_Debit").ToString)
                    MyStructure.Amex_Name = DatabaseToForm(dr("Amex_Name").ToString)

                    MyStructure.Visa_Check_Mobile = dr("Visa_Check_Mobile")
                    MyStructure.Visa_Credit_Mobile = DatabaseToForm(dr("Visa_Credit_Mobile").ToString)
                    MyStructure.Visa_Debit_Mobile = DatabaseToForm(dr("Visa_Debit_Mobile").ToString)
                    MyStructure.Visa_Name_Mobile = DatabaseToForm(dr("Visa_Name_Mobile").ToString)

                    MyStructure.MasterCard_Check_Mobile = dr("MasterCard_Check_Mobile")
                    MyStructure.MasterCard_Credit_Mobile = DatabaseToForm(dr("MasterCard_Credit_Mobile").ToString)
                    MyStructure.MasterCard_Debit_Mobile = DatabaseToForm(dr("MasterCard_Debit_Mobile").ToString)
                    MyStructure.MasterCard_Name_Mobile = DatabaseToForm(dr("MasterCard_Name_Mobile").ToString)

                    MyStructure.Amex_Check_Mobile = dr("Amex_Check_Mobile")
                    MyStructure.Amex_Credit_Mobile = DatabaseToForm(dr("Amex_Credit_Mobile").ToString)
                    MyStructure.Amex_Debit_Mobile = DatabaseToForm(dr("Amex_Debit_Mobile").ToString)
                    MyStructure.Amex_Name_Mobile = DatabaseToForm(dr("Amex_Name_Mobile").ToString)


                    MyStructure.Cash_Check = dr("Cash_Check")
                    MyStructure.Cash_Credit = DatabaseToForm(dr("Cash_Credit").ToString)
                    MyStructure.Cash_Debit = DatabaseToForm(dr("Cash_Debit").ToString)
                    MyStructure.Cash_Name = DatabaseToForm(dr("Cash_Name").ToString)

                    MyStructure.OverShort_Check = dr("OverShort_Check")
                    MyStructure.OverShort_Credit = DatabaseToForm(dr("OverShort_Credit").ToString)
                    MyStructure.OverShort_Debit = DatabaseToForm(dr("OverShort_Debit").ToString)
                    MyStructure.OverShort_Name = DatabaseToForm(dr("OverShort_Name").ToString)

                    MyStructure.Gift_Card_Check = dr("Gift_Card_Check")
                    MyStructure.Gift_Card_Credit = DatabaseToForm(dr("Gift_Card_Credit").ToString)
                    MyStructure.Gift_Card_Debit = DatabaseToForm(dr("Gift_Card_Debit").ToString)
                    MyStructure.Gift_Card_Name = DatabaseToForm(dr("Gift_Card_Name").ToString)

                    MyStructure.McDelivery_Credit = DatabaseToForm(dr("McDelivery_Credit").ToString)
                    MyStructure.McDelivery_Debit = DatabaseToForm(dr("McDelivery_Debit").ToString)
                    MyStructure.McDelivery_Name = DatabaseToForm(dr("McDelivery_Name").ToString)
                    MyStructure.McDelivery_Check = dr("McDelivery_Check")

                    ' SummaryProducts_Check, like SummaryNonProducts_Check,
                    ' Other_Credit_Sales_Check and DoorDash_Check, goes through ToString and
                    ' DatabaseToForm, so its text, such as "True", is what converts to Boolean.
                    MyStructure.SummaryProducts_Check = DatabaseToForm(dr("SummaryProducts_Check").ToString)
                    MyStructure.SummaryProducts_Credit = DatabaseToForm(dr("SummaryProducts_Credit").ToString)
                    MyStructure.SummaryProducts_Debit = DatabaseToForm(dr("SummaryProducts_Debit").ToString)
                    MyStructure.SummaryProducts_Name = DatabaseToForm(dr("SummaryProducts_Name").ToString)

                    ' Column and member names differ here: the Other_Credit_Sales_* columns feed
                    ' the OtherCreditSales_* members.
                    MyStructure.OtherCreditSales_Check = DatabaseToForm(dr("Other_Credit_Sales_Check").ToString)
                    MyStructure.OtherCreditSales_Credit = DatabaseToForm(dr("Other_Credit_Sales_Credit").ToString)
                    MyStructure.OtherCreditSales_Debit = DatabaseToForm(dr("Other_Credit_Sales_Debit").ToString)
                    MyStructure.OtherCreditSales_Name = DatabaseToForm(dr("Other_Credit_Sales_Name").ToString)

                    MyStructure.DoorDash_Check = DatabaseToForm(dr("DoorDash_Check").ToString)
                    MyStructure.DoorDash_Credit = DatabaseToForm(dr("DoorDash_Credit").ToString)
                    MyStructure.DoorDash_Debit = DatabaseToForm(dr("DoorDash_Debit").ToString)
                    MyStructure.DoorDash_Name = DatabaseToForm(dr("DoorDash_Name").ToString)

                    MyStructure.SummaryNonProducts_Check = DatabaseToForm(dr("SummaryNonProducts_Check").ToString)
                    MyStructure.SummaryNonProducts_Credit = DatabaseToForm(dr("SummaryNonProducts_Credit").ToString)
                    MyStructure.SummaryNonProducts_Debit = DatabaseToForm(dr("SummaryNonProducts_Debit").ToString)
                    MyStructure.SummaryNonProducts_Name = DatabaseToForm(dr("SummaryNonProducts_Name").ToString)

                    MyStructure.GST_Check = dr("GST_Check")
                    MyStructure.GST_Credit = DatabaseToForm(dr("GST_Credit").ToString)
                    MyStructure.GST_Debit = DatabaseToForm(dr("GST_Debit").ToString)
                    MyStructure.GST_Name = DatabaseToForm(dr("GST_Name").ToString)

                    MyStructure.PST_Credit = DatabaseToForm(dr("PST_Credit").ToString)
                    MyStructure.PST_Debit = DatabaseToForm(dr("PST_Debit").ToString)
                    MyStructure.PST_Check = dr("PST_Check")
                    MyStructure.PST_Name = DatabaseToForm(dr("PST_Name").ToString)

                    MyStructure.HST_Check = dr("HST_Check")
                    MyStructure.HST_Credit = DatabaseToForm(dr("HST_Credit").ToString)
                    MyStructure.HST_Debit = DatabaseToForm(dr("HST_Debit").ToString)
                    MyStructure.HST_Name = DatabaseToForm(dr("HST_Name").ToString)

                    MyStructure.Donation_Check = dr("Donation_Check")
                    MyStructure.Donation_Credit = DatabaseToForm(dr("Donation_Credit").ToString)
                    MyStructure.Donation_Debit = DatabaseToForm(dr("Donation_Debit").ToString)
                    MyStructure.Donation_Name = DatabaseToForm(dr("Donation_Name").ToString)

                    MyStructure.McDonation_Check = dr("McDonation_Check")
                    MyStructure.McDonation_Credit = DatabaseToForm(dr("McDonation_Credit").ToString)
                    MyStructure.McDonation_Debit = DatabaseToForm(dr("McDonation_Debit").ToString)
                    MyStructure.McDonation_Name = DatabaseToForm(dr("McDonation_Name").ToString)

                    MyStructure.Uber_Check = dr("Uber_Check")
                    MyStructure.Uber_Credit = DatabaseToForm(dr("Uber_Credit").ToString)
                    MyStructure.Uber_Debit = DatabaseToForm(dr("Uber_Debit").ToString)
                    MyStructure.Uber_Name = DatabaseToForm(dr("Uber_Name").ToString)

                    MyStructure.SkipTheDishes_Check = dr("SkipTheDishes_Check")
                    MyStructure.SkipTheDishes_Credit = DatabaseToForm(dr("SkipTheDishes_Credit").ToString)
                    MyStructure.SkipTheDishes_Debit = DatabaseToForm(dr("SkipTheDishes_Debit").ToString)
                    MyStructure.SkipTheDishes_Name = DatabaseToForm(dr("SkipTheDishes_Name").ToString)

                    MyStructure.InteracMobile_Check = dr("InteracMobile_Check")
                    MyStructure.InteracMobile_Credit = DatabaseToForm(dr("InteracMobile_Credit").ToString)
                    MyStructure.InteracMobile_Debit = DatabaseToForm(dr("InteracMobile_Debit").ToString)
                    MyStructure.InteracMobile_Name = DatabaseToForm(dr("InteracMobile_Name").ToString)

                    MyStructure.OtherPayments_Check = dr("OtherPayments_Check")
                    MyStructure.OtherPayments_Credit = DatabaseToForm(dr("OtherPayments_Credit").ToString)
                    MyStructure.OtherPayments_Debit = DatabaseToForm(dr("OtherPayments_Debit").ToString)
                    MyStructure.OtherPayments_Name = DatabaseToForm(dr("OtherPayments_Name").ToString)

                    MyStructure.SyvanixBank_Check = dr("SyvanixBank_Check")
                    MyStructure.SyvanixBank_Credit = DatabaseToForm(dr("SyvanixBank_Credit").ToString)
                    MyStructure.SyvanixBank_Debit = DatabaseToForm(dr("SyvanixBank_Debit").ToString)
                    MyStructure.SyvanixBank_Name = DatabaseToForm(dr("SyvanixBank_Name").ToString)

                    MyStructure.FoodItems_Check = dr("FoodItems_Check")
                    MyStructure.FoodItems_Credit = DatabaseToForm(dr("FoodItems_Credit").ToString)
                    MyStructure.FoodItems_Debit = DatabaseToForm(dr("FoodItems_Debit").ToString)
                    MyStructure.FoodItems_Name = DatabaseToForm(dr("FoodItems_Name").ToString)

                    MyStructure.PaperItems_Check = dr("PaperItems_Check")
                    MyStructure.PaperItems_Credit = DatabaseToForm(dr("PaperItems_Credit").ToString)
                    MyStructure.PaperItems_Debit = DatabaseToForm(dr("PaperItems_Debit").ToString)
                    MyStructure.PaperItems_Name = DatabaseToForm(dr("PaperItems_Name").ToString)

                    MyStructure.OperatingSupplies_Check = dr("OperatingSupplies_Check")
                    MyStructure.OperatingSupplies_Credit = DatabaseToForm(dr("OperatingSupplies_Credit").ToString)
                    MyStructure.OperatingSupplies_Debit = DatabaseToForm(dr("OperatingSupplies_Debit").ToString)
                    MyStructure.OperatingSupplies_Name = DatabaseToForm(dr("OperatingSupplies_Name").ToString)

                    MyStructure.NonProduct_Check = dr("NonProduct_Check")
                    MyStructure.NonProduct_Credit = DatabaseToForm(dr("NonProduct_Credit").ToString)
                    MyStructure.NonProduct_Debit = DatabaseToForm(dr("NonProduct_Debit").ToString)
                    MyStructure.NonProduct_Name = DatabaseToForm(dr("NonProduct_Name").ToString)

                    MyStructure.Premiums_Check = dr("Premiums_Check")
                    MyStructure.Premiums_Credit = DatabaseToForm(dr("Premiums_Credit").ToString)
                    MyStructure.Premiums_Debit = DatabaseToForm(dr("Premiums_Debit").ToString)
                    MyStructure.Premiums_Name = DatabaseToForm(dr("Premiums_Name").ToString)

                    MyStructure.SyvanixGST_Check = dr("SyvanixGST_Check")
                    MyStructure.SyvanixGST_Credit = DatabaseToForm(dr("SyvanixGST_Credit").ToString)
                    MyStructure.SyvanixGST_Debit = DatabaseToForm(dr("SyvanixGST_Debit").ToString)
                    MyStructure.SyvanixGST_Name = DatabaseToForm(dr("SyvanixGST_Name").ToString)

                    MyStructure.SyvanixPST_Credit = DatabaseToForm(dr("SyvanixPST_Credit").ToString)
                    MyStructure.SyvanixPST_Debit = DatabaseToForm(dr("SyvanixPST_Debit").ToString)
                    MyStructure.SyvanixPST_Check = dr("SyvanixPST_Check")
                    MyStructure.SyvanixPST_Name = DatabaseToForm(dr("SyvanixPST_Name").ToString)

                    MyStructure.SyvanixHST_Check = dr("SyvanixHST_Check")
                    MyStructure.SyvanixHST_Credit = DatabaseToForm(dr("SyvanixHST_Credit").ToString)
                    MyStructure.SyvanixHST_Debit = DatabaseToForm(dr("SyvanixHST_Debit").ToString)
                    MyStructure.SyvanixHST_Name = DatabaseToForm(dr("SyvanixHST_Name").ToString)

                    ' chkSales, chkGiftCardsOnly and DifferenceEnable are taken directly from the
                    ' reader, like the other plain Check columns above.
                    MyStructure.chkSales = dr("chkSales")
                    MyStructure.chkGiftCardsOnly = dr("chkGiftCardsOnly")
                    MyStructure.DifferenceEnable = dr("DifferenceEnable")
                    ' The Difference_Name column feeds DifferenceDescription.
                    MyStructure.DifferenceDebit = DatabaseToForm(dr("Difference_Debit").ToString)
                    MyStructure.DifferenceCredit = DatabaseToForm(dr("Difference_Credit").ToString)
                    MyStructure.DifferenceDescription = DatabaseToForm(dr("Difference_Name").ToString)


                Loop 'While dr.Read
            End If 'If dr.HasRows Then

            ' Reached whether a row was found or not; only an exception leaves the result False.
            GetMyChartOfAccounts = True

        Catch ex As Exception
            ' On an exception the structure may hold values from part of the row, while the result
            ' stays False.
            WriteToErrorLog(msModuleName, "GetMyChartOfAccounts", ex.Message, Erl)
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
            dr = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Reads one column from the row whose SearchField equals SearchValue. With several matches,
    ''' the last row read wins. The result is True even when no row matches, and ReturnValue is then
    ''' left untouched. It is False only on error.
    ''' </summary>
    Public Function GetOneValue(ByVal sTable As String, ByVal SearchField As String, ByVal SearchValue As Object, ByVal FielToReturn As String, ByRef ReturnValue As Object) As Boolean
        GetOneValue = False

        Dim cmdDB As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader


        Try

            ' Numeric values go into the SQL as they are. Anything else is quoted, with
            ' apostrophes doubled.
            If IsNumeric(SearchValue) Then
            Else

                ' Example: the text it's becomes 'it''s', which the SQL reads back as it's.
                ' IsNumeric also accepts numeric text, so a value such as "0042" skips this
                ' branch, goes in bare and is compared as the number 42.
                SearchValue = "'" & SearchValue.ToString.Replace("'", "''") & "'"

            End If

            Dim sSQL As String = ""
            sSQL = sSQL & " SELECT * "
            ' sTable, SearchField and FielToReturn go into the statement as given, so each must be
            ' an existing table or column name.
            sSQL = sSQL & " FROM " & sTable & "  "
            sSQL = sSQL & " WHERE (((" & SearchField & ")=" & SearchValue & ")) "

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            dr = cmdDB.ExecuteReader

            If dr.HasRows Then
                Do While dr.Read

                    ' The raw column value is returned, so a NULL arrives as DBNull rather than as
                    ' an empty string. A ByRef argument of another type, such as a Long, gets this
                    ' value converted when VB copies it back after the call.
                    ReturnValue = dr(FielToReturn)

                Loop 'While dr.Read
            End If 'If dr.HasRows Then

            ' True means only that the query ran; the caller can tell a found value from a missing
            ' one by whether ReturnValue changed.
            GetOneValue = True

        Catch ex As Exception
            ' Debug output only; the result stays False and no error-log entry is written.
            Debug.Print(ex.Message)
        Finally
            If dr IsNot Nothing Then dr.Close()
            cmdDB.Dispose()
            cmdDB = Nothing
            dr = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Runs a SELECT that returns a column named ID and gives back the ID of the last row read. It
    ''' returns 0 when there is no row or the query fails, and callers here treat 0 as "not found".
    ''' </summary>
    Public Function GetIDFromSelectStatement(ByVal sSelect As Object) As Long


        GetIDFromSelectStatement = 0

        Dim cmdDB As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader


        Try

            ' sSelect is typed Object but serves as the command text, so it must be a SELECT
            ' string that yields a column named ID.
            cmdDB = New OleDb.OleDbCommand(sSelect, db)
            dr = cmdDB.ExecuteReader

            If dr.HasRows Then
                Do While dr.Read

                    ' The raw value goes to MakeZeroIfNull. With several rows, each later row
                    ' overwrites the earlier result, so the last row read decides it.
                    GetIDFromSelectStatement = MakeZeroIfNull(dr("ID"), "")

                Loop 'While dr.Read
            End If 'If dr.HasRows Then


        Catch ex As Exception
            ' Debug output only; the result stays 0, the same value that stands for no row.
            Debug.Print(ex.Message)
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
            dr = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Counts by reading every row of the table. The result is 0 on error as well as for an empty
    ''' table.
    ''' </summary>
    Public Function RecordCountOfTable(ByVal sTableName As String) As Long

        RecordCountOfTable = 0

        Dim cmdDB As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader


        Try

            ' sTableName is inserted unquoted, so it must be an existing table name.
            cmdDB = New OleDb.OleDbCommand("Select * FROM " & sTableName, db)
            dr = cmdDB.ExecuteReader

            If dr.HasRows Then
                Do While dr.Read

                    ' Example: a table with 3 rows runs the loop 3 times and returns 3.
                    RecordCountOfTable += 1

                Loop 'While dr.Read
            End If 'If dr.HasRows Then


        Catch ex As Exception
            ' If the error comes after some rows were read, the count reached so far is what the
            ' function returns.
            Debug.Print(ex.Message)
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
            dr = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Sums one column over the rows matching one filter value. Non-numeric filter values are
    ''' quoted with apostrophes doubled.
    ''' </summary>
    Public Function GetSumOfField(ByVal sTable As String, ByVal SumThisField As String, ByVal FilterOfThisField As String, ByVal FilterValue As Object) As Double

        GetSumOfField = 0

        Dim cmdDB As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader


        Try

            ' Same rule as GetOneValue: numbers and numeric text go in bare, anything else is
            ' quoted with its apostrophes doubled.
            If IsNumeric(FilterValue) Then
            Else
                FilterValue = "'" & FilterValue.ToString.Replace("'", "''") & "'"
            End If

            Dim sSQL As String = ""
            ' SumThisField, sTable and FilterOfThisField go in as given; the total comes back
            ' under the alias MySUM, which the loop below reads.
            sSQL = sSQL & " SELECT sum(" & SumThisField & ") as MySUM "
            sSQL = sSQL & " FROM " & sTable & "  "
            sSQL = sSQL & " WHERE (((" & FilterOfThisField & ")=" & FilterValue & ")) "


            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            dr = cmdDB.ExecuteReader

            ' An aggregate query without GROUP BY returns one row even when nothing matches, so
            ' the loop runs once. Example: matching values 10 and 2.5 give 12.5.
            If dr.HasRows Then
                Do While dr.Read

                    ' SUM over no matching rows gives NULL, which goes through MakeZeroIfNull
                    ' before it is returned.
                    GetSumOfField = MakeZeroIfNull(dr("MySUM"), "")

                Loop 'While dr.Read
            End If 'If dr.HasRows Then


        Catch ex As Exception
            ' Debug output only; the result stays 0, the same as an empty sum.
            Debug.Print(ex.Message)
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
            dr = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Writes only the Syvanix bank and tax mappings and the Premiums mapping, and only as an UPDATE
    ''' of an existing chart row. It needs a nonzero ID, because the insert branch builds no SQL.
    ''' SaveMyChartOfAccounts calls it after its own insert or update.
    ''' </summary>
    Public Function SaveMyChartOfAccountsSyvanix(ByRef MyStructure As ChartOfAccount_struc) As Boolean
        SaveMyChartOfAccountsSyvanix = False

        Dim cmdDB As New OleDb.OleDbCommand
        Try

            Dim bAddNewRecord As Boolean = MyStructure.ID = 0
            Dim sSQL As String = ""
            If bAddNewRecord Then
            Else

                sSQL &= " UPDATE  tblChartOfAccount Set "
                sSQL &= "    [SyvanixBank_Check] = @SyvanixBank_Check   "
                sSQL &= "  , [SyvanixBank_Credit] = @SyvanixBank_Credit   "
                sSQL &= "  , [SyvanixBank_Debit] = @SyvanixBank_Debit   "
                sSQL &= "  , [SyvanixBank_Name] = @SyvanixBank_Name   "
                sSQL &= "  , [SyvanixGST_Check] = @SyvanixGST_Check   "
                sSQL &= "  , [SyvanixGST_Credit] = @SyvanixGST_Credit   "
                sSQL &= "  , [SyvanixGST_Debit] = @SyvanixGST_Debit   "
                sSQL &= "  , [SyvanixGST_Name] = @SyvanixGST_Name   "
                sSQL &= "  , [SyvanixHST_Check] = @SyvanixHST_Check   "
                sSQL &= "  , [SyvanixHST_Credit] = @SyvanixHST_Credit   "
                sSQL &= "  , [SyvanixHST_Debit] = @SyvanixHST_Debit   "
                sSQL &= "  , [SyvanixHST_Name] = @SyvanixHST_Name   "
                sSQL &= "  , [SyvanixPST_Check] = @SyvanixPST_Check   "
                sSQL &= "  , [SyvanixPST_Credit] = @SyvanixPST_Credit   "
                sSQL &= "  , [SyvanixPST_Debit] = @SyvanixPST_Debit   "
                sSQL &= "  , [SyvanixPST_Name] = @SyvanixPST_Name   "
                sSQL &= "  , [Premiums_Check] = @Premiums_Check   "
                sSQL &= "  , [Premiums_Credit] = @Premiums_Credit   "
                sSQL &= "  , [Premiums_Debit] = @Premiums_Debit   "
                sSQL &= "  , [Premiums_Name] = @Premiums_Name   "
                ' Targets the chart row by its own key, which SaveMyChartOfAccounts has already
                ' set when it inserted the row.
                sSQL &= " WHERE [ID]  =  " & MyStructure.ID & "  "

            End If

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            ' The parameters are bound by position, so they must follow the order of the SET list
            ' above.
            cmdDB.Parameters.AddWithValue("@SyvanixBank_Check", ObjectToDatabase(MyStructure.SyvanixBank_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@SyvanixBank_Credit", ObjectToDatabase(MyStructure.SyvanixBank_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@SyvanixBank_Debit", ObjectToDatabase(MyStructure.SyvanixBank_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@SyvanixBank_Name", ObjectToDatabase(MyStructure.SyvanixBank_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@SyvanixGST_Check", ObjectToDatabase(MyStructure.SyvanixGST_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@SyvanixGST_Credit", ObjectToDatabase(MyStructure.SyvanixGST_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@SyvanixGST_Debit", ObjectToDatabase(MyStructure.SyvanixGST_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@SyvanixGST_Name", ObjectToDatabase(MyStructure.SyvanixGST_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@SyvanixHST_Check", ObjectToDatabase(MyStructure.SyvanixHST_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@SyvanixHST_Credit", ObjectToDatabase(MyStructure.SyvanixHST_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@SyvanixHST_Debit", ObjectToDatabase(MyStructure.SyvanixHST_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@SyvanixHST_Name", ObjectToDatabase(MyStructure.SyvanixHST_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@SyvanixPST_Check", ObjectToDatabase(MyStructure.SyvanixPST_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@SyvanixPST_Credit", ObjectToDatabase(MyStructure.SyvanixPST_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@SyvanixPST_Debit", ObjectToDatabase(MyStructure.SyvanixPST_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@SyvanixPST_Name", ObjectToDatabase(MyStructure.SyvanixPST_Name, False, False, False))


            ' Twenty parameters in all, four for each of the bank, GST, HST and PST Syvanix groups
            ' and four for Premiums, matching the twenty SET entries above in order.
            cmdDB.Parameters.AddWithValue("@Premiums_Check", ObjectToDatabase(MyStructure.Premiums_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@Premiums_Credit", ObjectToDatabase(MyStructure.Premiums_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Premiums_Debit", ObjectToDatabase(MyStructure.Premiums_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Premiums_Name", ObjectToDatabase(MyStructure.Premiums_Name, False, False, False))
            ' Prints the statement text built by ReturnFullSQLFromCommand to the debug output
            ' before it runs.
            Debug.Print(ReturnFullSQLFromCommand(cmdDB))

            cmdDB.ExecuteNonQuery()

            If bAddNewRecord Then
                MyStructure.ID = GetIdFromCommand(cmdDB)
            End If

            ' Reached once the UPDATE has run without an exception.
            SaveMyChartOfAccountsSyvanix = True

        Catch ex As Exception
            ' On an exception the result is False, which SaveMyChartOfAccounts passes on as its
            ' own result.
            WriteToErrorLog(msModuleName, "SaveMyChartOfAccountsSyvanix", ex.Message, Erl)
            SaveMyChartOfAccountsSyvanix = False
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
        End Try
    End Function


    ''' <summary>
    ''' Inserts the chart when ID is 0, otherwise updates it by ID, and then writes the Syvanix and
    ''' Premiums mappings.
    ''' </summary>
    Public Function SaveMyChartOfAccounts(ByRef MyStructure As ChartOfAccount_struc) As Boolean
        SaveMyChartOfAccounts = False

        Dim cmdDB As New OleDb.OleDbCommand
        Try

            ' 0 inserts a new chart; any other value updates the chart row with that key.
            Dim bAddNewRecord As Boolean = MyStructure.ID = 0
            Dim sSQL As String = ""
            If bAddNewRecord Then
                sSQL &= " INSERT INTO tblChartOfAccount ("
                ' tblCompanies_ID leads both the INSERT and the UPDATE lists; it is the column
                ' GetMyChartOfAccounts searches when loading by company.
                sSQL &= "    [tblCompanies_ID] "
                sSQL &= "  , [Amex_Check] "
                sSQL &= "  , [Amex_Credit] "
                sSQL &= "  , [Amex_Debit] "
                sSQL &= "  , [Amex_Name] "
                sSQL &= "  , [Amex_Check_Mobile] "
                sSQL &= "  , [Amex_Credit_Mobile] "
                sSQL &= "  , [Amex_Debit_Mobile] "
                sSQL &= "  , [Amex_Name_Mobile] "
                sSQL &= "  , [Cash_Check] "
                sSQL &= "  , [Cash_Credit] "
                sSQL &= "  , [Cash_Debit] "
                sSQL &= "  , [Cash_Name] "
                ' After tblCompanies_ID the groups run in alphabetical order rather than the order
                ' of the structure, and the AddWithValue block below follows this alphabetical
                ' order.
                sSQL &= "  , [chkSales] "
                sSQL &= "  , [chkGiftCardsOnly] "
                sSQL &= "  , [Deposit1_Credit] "
                sSQL &= "  , [Deposit1_Debit] "
                sSQL &= "  , [Deposit1_Name] "
                sSQL &= "  , [Deposit1_Name2] "
                sSQL &= "  , [Deposit1_Check] "
                sSQL &= "  , [Difference_Credit] "
                sSQL &= "  , [Difference_Debit] "
                sSQL &= "  , [Difference_Name] "
                sSQL &= "  , [DifferenceEnable] "
                sSQL &= "  , [Donation_Check] "
                sSQL &= "  , [Donation_Credit] "
                sSQL &= "  , [Donation_Debit] "
                sSQL &= "  , [Donation_Name] "
                sSQL &= "  , [DoorDash_Check] "
                sSQL &= "  , [DoorDash_Credit] "
                sSQL &= "  , [DoorDash_Debit] "
                sSQL &= "  , [DoorDash_Name] "
                sSQL &= "  , [FoodItems_Check] "
                sSQL &= "  , [FoodItems_Credit] "
                sSQL &= "  , [FoodItems_Debit] "
                sSQL &= "  , [FoodItems_Name] "
                sSQL &= "  , [Gift_Card_Check] "
                sSQL &= "  , [Gift_Card_Credit] "
                sSQL &= "  , [Gift_Card_Debit] "
                sSQL &= "  , [Gift_Card_Name] "
                sSQL &= "  , [GST_Check] "
                sSQL &= "  , [GST_Credit] "
                sSQL &= "  , [GST_Debit] "
                sSQL &= "  , [GST_Name] "
                sSQL &= "  , [HST_Check] "
                sSQL &= "  , [HST_Credit] "
                sSQL &= "  , [HST_Debit] "
                sSQL &= "  , [HST_Name] "
                sSQL &= "  , [Interac_Check] "
                sSQL &= "  , [Interac_Credit] "
                sSQL &= "  , [Interac_Debit] "
                sSQL &= "  , [Interac_Name] "
                sSQL &= "  , [InteracMobile_Check] "
                sSQL &= "  , [InteracMobile_Credit] "
                sSQL &= "  , [InteracMobile_Debit] "
                sSQL &= "  , [InteracMobile_Name] "
                sSQL &= "  , [MasterCard_Check] "
                sSQL &= "  , [MasterCard_Credit] "
                sSQL &= "  , [MasterCard_Debit] "
                sSQL &= "  , [MasterCard_Name] "
                sSQL &= "  , [MasterCard_Check_Mobile] "
                sSQL &= "  , [MasterCard_Credit_Mobile] "
                sSQL &= "  , [MasterCard_Debit_Mobile] "
                sSQL &= "  , [MasterCard_Name_Mobile] "
                sSQL &= "  , [McDelivery_Check] "
                sSQL &= "  , [McDelivery_Credit] "
                sSQL &= "  , [McDelivery_Debit] "
                sSQL &= "  , [McDelivery_Name] "
                sSQL &= "  , [McDonation_Check] "
                sSQL &= "  , [McDonation_Credit] "
                sSQL &= "  , [McDonation_Debit] "
                sSQL &= "  , [McDonation_Name] "
                sSQL &= "  , [MultipleDailyCashDeposits] "
                sSQL &= "  , [NonProduct_Check] "
                sSQL &= "  , [NonProduct_Credit] "
                sSQL &= "  , [NonProduct_Debit] "
                sSQL &= "  , [NonProduct_Name] "
                sSQL &= "  , [OperatingSupplies_Check] "
                sSQL &= "  , [OperatingSupplies_Credit] "
                sSQL &= "  , [OperatingSupplies_Debit] "
                sSQL &= "  , [OperatingSupplies_Name] "
                sSQL &= "  , [Other_Credit_Sales_Check] "
                sSQL &= "  , [Other_Credit_Sales_Credit] "
                sSQL &= "  , [Other_Credit_Sales_Debit] "
                sSQL &= "  , [Other_Credit_Sales_Name] "
                sSQL &= "  , [OtherPayments_Check] "
                sSQL &= "  , [OtherPayments_Credit] "
                sSQL &= "  , [OtherPayments_Debit] "
                sSQL &= "  , [OtherPayments_Name] "
                sSQL &= "  , [OverShort_Check] "
                sSQL &= "  , [OverShort_Credit] "
                sSQL &= "  , [OverShort_Debit] "
                sSQL &= "  , [OverShort_Name] "
                sSQL &= "  , [PaperItems_Check] "
                sSQL &= "  , [PaperItems_Credit] "
                sSQL &= "  , [PaperItems_Debit] "
                sSQL &= "  , [PaperItems_Name] "
                sSQL &= "  , [Prefix] "
                sSQL &= "  , [PST_Check] "
                sSQL &= "  , [PST_Credit] "
                sSQL &= "  , [PST_Debit] "
                sSQL &= "  , [PST_Name] "
                sSQL &= "  , [SkipTheDishes_Check] "
                sSQL &= "  , [SkipTheDishes_Credit] "
                sSQL &= "  , [SkipTheDishes_Debit] "
                sSQL &= "  , [SkipTheDishes_Name] "
                sSQL &= "  , [SummaryNonProducts_Check] "
                sSQL &= "  , [SummaryNonProducts_Credit] "
                sSQL &= "  , [SummaryNonProducts_Debit] "
                sSQL &= "  , [SummaryNonProducts_Name] "
                sSQL &= "  , [SummaryProducts_Check] "
                sSQL &= "  , [SummaryProducts_Credit] "
                sSQL &= "  , [SummaryProducts_Debit] "
                sSQL &= "  , [SummaryProducts_Name] "
                sSQL &= "  , [Uber_Check] "
                sSQL &= "  , [Uber_Credit] "
                sSQL &= "  , [Uber_Debit] "
                sSQL &= "  , [Uber_Name] "
                sSQL &= "  , [Visa_Check] "
                sSQL &= "  , [Visa_Credit] "
                sSQL &= "  , [Visa_Debit] "
                sSQL &= "  , [Visa_Name] "
                sSQL &= "  , [Visa_Check_Mobile] "
                sSQL &= "  , [Visa_Credit_Mobile] "
                sSQL &= "  , [Visa_Debit_Mobile] "
                sSQL &= "  , [Visa_Name_Mobile] "
                ' 126 columns in all, matched by the 126 placeholders of VALUES below and the 126
                ' AddWithValue calls after the statement.
                sSQL &= "   )"
                sSQL &= " VALUES ("
                sSQL &= "    @tblCompanies_ID "
                sSQL &= "  , @Amex_Check "
                sSQL &= "  , @Amex_Credit "
                sSQL &= "  , @Amex_Debit "
                sSQL &= "  , @Amex_Name "
                sSQL &= "  , @Amex_Check_Mobile "
                sSQL &= "  , @Amex_Credit_Mobile "
                sSQL &= "  , @Amex_Debit_Mobile "
                sSQL &= "  , @Amex_Name_Mobile "
                sSQL &= "  , @Cash_Check "
                sSQL &= "  , @Cash_Credit "
                sSQL &= "  , @Cash_Debit "
                sSQL &= "  , @Cash_Name "
                sSQL &= "  , @chkSales "
                sSQL &= "  , @chkGiftCardsOnly "
                sSQL &= "  , @Deposit1_Credit "
                sSQL &= "  , @Deposit1_Debit "
                sSQL &= "  , @Deposit1_Name "
                sSQL &= "  , @Deposit1_Name2 "
                sSQL &= "  , @Deposit1_Check "
                sSQL &= "  , @Difference_Credit "
                sSQL &= "  , @Difference_Debit "
                sSQL &= "  , @Difference_Name "
                sSQL &= "  , @DifferenceEnable "
                sSQL &= "  , @Donation_Check "
                sSQL &= "  , @Donation_Credit "
                sSQL &= "  , @Donation_Debit "
                sSQL &= "  , @Donation_Name "
                sSQL &= "  , @DoorDash_Check "
                sSQL &= "  , @DoorDash_Credit "
                sSQL &= "  , @DoorDash_Debit "
                sSQL &= "  , @DoorDash_Name "
                sSQL &= "  , @FoodItems_Check "
                sSQL &= "  , @FoodItems_Credit "
                sSQL &= "  , @FoodItems_Debit "
                sSQL &= "  , @FoodItems_Name "
                sSQL &= "  , @Gift_Card_Check "
                sSQL &= "  , @Gift_Card_Credit "
                sSQL &= "  , @Gift_Card_Debit "
                sSQL &= "  , @Gift_Card_Name "
                sSQL &= "  , @GST_Check "
                sSQL &= "  , @GST_Credit "
                sSQL &= "  , @GST_Debit "
                sSQL &= "  , @GST_Name "
                sSQL &= "  , @HST_Check "
                sSQL &= "  , @HST_Credit "
                sSQL &= "  , @HST_Debit "
                sSQL &= "  , @HST_Name "
                sSQL &= "  , @Interac_Check "
                sSQL &= "  , @Interac_Credit "
                sSQL &= "  , @Interac_Debit "
                sSQL &= "  , @Interac_Name "
                sSQL &= "  , @InteracMobile_Check "
                sSQL &= "  , @InteracMobile_Credit "
                sSQL &= "  , @InteracMobile_Debit "
                sSQL &= "  , @InteracMobile_Name "
                sSQL &= "  , @MasterCard_Check "
                sSQL &= "  , @MasterCard_Credit "
                sSQL &= "  , @MasterCard_Debit "
                sSQL &= "  , @MasterCard_Name "
                sSQL &= "  , @MasterCard_Check_Mobile "
                sSQL &= "  , @MasterCard_Credit_Mobile "
                sSQL &= "  , @MasterCard_Debit_Mobile "
                sSQL &= "  , @MasterCard_Name_Mobile "
                sSQL &= "  , @McDelivery_Check "
                sSQL &= "  , @McDelivery_Credit "
                sSQL &= "  , @McDelivery_Debit "
                sSQL &= "  , @McDelivery_Name "
                sSQL &= "  , @McDonation_Check "
                sSQL &= "  , @McDonation_Credit "
                sSQL &= "  , @McDonation_Debit "
                sSQL &= "  , @McDonation_Name "
                sSQL &= "  , @MultipleDailyCashDeposits "
                sSQL &= "  , @NonProduct_Check "
                sSQL &= "  , @NonProduct_Credit "
                sSQL &= "  , @NonProduct_Debit "
                sSQL &= "  , @NonProduct_Name "
                sSQL &= "  , @OperatingSupplies_Check "
                sSQL &= "  , @OperatingSupplies_Credit "
                sSQL &= "  , @OperatingSupplies_Debit "
                sSQL &= "  , @OperatingSupplies_Name "
                sSQL &= "  , @Other_Credit_Sales_Check "
                sSQL &= "  , @Other_Credit_Sales_Credit "
                sSQL &= "  , @Other_Credit_Sales_Debit "
                sSQL &= "  , @Other_Credit_Sales_Name "
                sSQL &= "  , @OtherPayments_Check "
                sSQL &= "  , @OtherPayments_Credit "
                sSQL &= "  , @OtherPayments_Debit "
                sSQL &= "  , @OtherPayments_Name "
                sSQL &= "  , @OverShort_Check "
                sSQL &= "  , @OverShort_Credit "
                sSQL &= "  , @OverShort_Debit "
                sSQL &= "  , @OverShort_Name "
                sSQL &= "  , @PaperItems_Check "
                sSQL &= "  , @PaperItems_Credit "
                sSQL &= "  , @PaperItems_Debit "
                sSQL &= "  , @PaperItems_Name "
                sSQL &= "  , @Prefix "
                sSQL &= "  , @PST_Check "
                sSQL &= "  , @PST_Credit "
                sSQL &= "  , @PST_Debit "
                sSQL &= "  , @PST_Name "
                sSQL &= "  , @SkipTheDishes_Check "
                sSQL &= "  , @SkipTheDishes_Credit "
                sSQL &= "  , @SkipTheDishes_Debit "
                sSQL &= "  , @SkipTheDishes_Name "
                sSQL &= "  , @SummaryNonProducts_Check "
                sSQL &= "  , @SummaryNonProducts_Credit "
                sSQL &= "  , @SummaryNonProducts_Debit "
                sSQL &= "  , @SummaryNonProducts_Name "
                sSQL &= "  , @SummaryProducts_Check "
                sSQL &= "  , @SummaryProducts_Credit "
                sSQL &= "  , @SummaryProducts_Debit "
                sSQL &= "  , @SummaryProducts_Name "
                sSQL &= "  , @Uber_Check "
                sSQL &= "  , @Uber_Credit "
                sSQL &= "  , @Uber_Debit "
                sSQL &= "  , @Uber_Name "
                sSQL &= "  , @Visa_Check "
                sSQL &= "  , @Visa_Credit "
                sSQL &= "  , @Visa_Debit "
                sSQL &= "  , @Visa_Name "
                sSQL &= "  , @Visa_Check_Mobile "
                sSQL &= "  , @Visa_Credit_Mobile "
                sSQL &= "  , @Visa_Debit_Mobile "
                sSQL &= "  , @Visa_Name_Mobile "
                sSQL &= "  ) "
            Else

                sSQL &= " UPDATE  tblChartOfAccount Set "
                sSQL &= "    [tblCompanies_ID] = @tblCompanies_ID "
                sSQL &= "  , [Amex_Check] = @Amex_Check   "
                sSQL &= "  , [Amex_Credit] = @Amex_Credit   "
                sSQL &= "  , [Amex_Debit] = @Amex_Debit   "
                sSQL &= "  , [Amex_Name] = @Amex_Name   "
                sSQL &= "  , [Amex_Check_Mobile] = @Amex_Check_Mobile   "
                sSQL &= "  , [Amex_Credit_Mobile] = @Amex_Credit_Mobile   "
                sSQL &= "  , [Amex_Debit_Mobile] = @Amex_Debit_Mobile   "
                sSQL &= "  , [Amex_Name_Mobile] = @Amex_Name_Mobile   "
                sSQL &= "  , [Cash_Check] = @Cash_Check   "
                sSQL &= "  , [Cash_Credit] = @Cash_Credit   "
                sSQL &= "  , [Cash_Debit] = @Cash_Debit   "
                sSQL &= "  , [Cash_Name] = @Cash_Name   "
                sSQL &= "  , [chkSales] = @chkSales   "
                sSQL &= "  , [chkGiftCardsOnly] = @chkGiftCardsOnly   "
                sSQL &= "  , [Deposit1_Credit] = @Deposit1_Credit   "
                sSQL &= "  , [Deposit1_Debit] = @Deposit1_Debit   "
                sSQL &= "  , [Deposit1_Name] = @Deposit1_Name   "
                sSQL &= "  , [Deposit1_Name2] = @Deposit1_Name2   "
                sSQL &= "  , [Deposit1_Check] = @Deposit1_Check   "
                sSQL &= "  , [Difference_Credit] = @Difference_Credit   "
                sSQL &= "  , [Difference_Debit] = @Difference_Debit   "
                sSQL &= "  , [Difference_Name] = @Difference_Name   "
                sSQL &= "  , [DifferenceEnable] = @DifferenceEnable   "
                sSQL &= "  , [Donation_Check] = @Donation_Check   "
                sSQL &= "  , [Donation_Credit] = @Donation_Credit   "
                sSQL &= "  , [Donation_Debit] = @Donation_Debit   "
                sSQL &= "  , [Donation_Name] = @Donation_Name   "
                sSQL &= "  , [DoorDash_Check] = @DoorDash_Check   "
                sSQL &= "  , [DoorDash_Credit] = @DoorDash_Credit   "
                sSQL &= "  , [DoorDash_Debit] = @DoorDash_Debit   "
                sSQL &= "  , [DoorDash_Name] = @DoorDash_Name   "
                sSQL &= "  , [FoodItems_Check] = @FoodItems_Check   "
                sSQL &= "  , [FoodItems_Credit] = @FoodItems_Credit   "
                sSQL &= "  , [FoodItems_Debit] = @FoodItems_Debit   "
                sSQL &= "  , [FoodItems_Name] = @FoodItems_Name   "
                sSQL &= "  , [Gift_Card_Check] = @Gift_Card_Check   "
                sSQL &= "  , [Gift_Card_Credit] = @Gift_Card_Credit   "
                sSQL &= "  , [Gift_Card_Debit] = @Gift_Card_Debit   "
                sSQL &= "  , [Gift_Card_Name] = @Gift_Card_Name   "
                sSQL &= "  , [GST_Check] = @GST_Check   "
                sSQL &= "  , [GST_Credit] = @GST_Credit   "
                sSQL &= "  , [GST_Debit] = @GST_Debit   "
                sSQL &= "  , [GST_Name] = @GST_Name   "
                sSQL &= "  , [HST_Check] = @HST_Check   "
                sSQL &= "  , [HST_Credit] = @HST_Credit   "
                sSQL &= "  , [HST_Debit] = @HST_Debit   "
                sSQL &= "  , [HST_Name] = @HST_Name   "
                sSQL &= "  , [Interac_Check] = @Interac_Check   "
                sSQL &= "  , [Interac_Credit] = @Interac_Credit   "
                sSQL &= "  , [Interac_Debit] = @Interac_Debit   "
                sSQL &= "  , [Interac_Name] = @Interac_Name   "
                sSQL &= "  , [InteracMobile_Check] = @InteracMobile_Check   "
                sSQL &= "  , [InteracMobile_Credit] = @InteracMobile_Credit   "
                sSQL &= "  , [InteracMobile_Debit] = @InteracMobile_Debit   "
                sSQL &= "  , [InteracMobile_Name] = @InteracMobile_Name   "
                sSQL &= "  , [MasterCard_Check] = @MasterCard_Check   "
                sSQL &= "  , [MasterCard_Credit] = @MasterCard_Credit   "
                sSQL &= "  , [MasterCard_Debit] = @MasterCard_Debit   "
                sSQL &= "  , [MasterCard_Name] = @MasterCard_Name   "
                sSQL &= "  , [MasterCard_Check_Mobile] = @MasterCard_Check_Mobile   "
                sSQL &= "  , [MasterCard_Credit_Mobile] = @MasterCard_Credit_Mobile   "
                sSQL &= "  , [MasterCard_Debit_Mobile] = @MasterCard_Debit_Mobile   "
                sSQL &= "  , [MasterCard_Name_Mobile] = @MasterCard_Name_Mobile   "
                sSQL &= "  , [McDelivery_Check] = @McDelivery_Check   "
                sSQL &= "  , [McDelivery_Credit] = @McDelivery_Credit   "
                sSQL &= "  , [McDelivery_Debit] = @McDelivery_Debit   "
                sSQL &= "  , [McDelivery_Name] = @McDelivery_Name   "
                sSQL &= "  , [McDonation_Check] = @McDonation_Check   "
                sSQL &= "  , [McDonation_Credit] = @McDonation_Credit   "
                sSQL &= "  , [McDonation_Debit] = @McDonation_Debit   "
                sSQL &= "  , [McDonation_Name] = @McDonation_Name   "
                sSQL &= "  , [MultipleDailyCashDeposits] = @MultipleDailyCashDeposits   "
                sSQL &= "  , [NonProduct_Check] = @NonProduct_Check   "
                sSQL &= "  , [NonProduct_Credit] = @NonProduct_Credit   "
                sSQL &= "  , [NonProduct_Debit] = @NonProduct_Debit   "
                sSQL &= "  , [NonProduct_Name] = @NonProduct_Name   "
                sSQL &= "  , [OperatingSupplies_Check] = @OperatingSupplies_Check   "
                sSQL &= "  , [OperatingSupplies_Credit] = @OperatingSupplies_Credit   "
                sSQL &= "  , [OperatingSupplies_Debit] = @OperatingSupplies_Debit   "
                sSQL &= "  , [OperatingSupplies_Name] = @OperatingSupplies_Name   "
                sSQL &= "  , [Other_Credit_Sales_Check] = @Other_Credit_Sales_Check   "
                sSQL &= "  , [Other_Credit_Sales_Credit] = @Other_Credit_Sales_Credit   "
                sSQL &= "  , [Other_Credit_Sales_Debit] = @Other_Credit_Sales_Debit   "
                sSQL &= "  , [Other_Credit_Sales_Name] = @Other_Credit_Sales_Name   "
                sSQL &= "  , [OtherPayments_Check] = @OtherPayments_Check   "
                sSQL &= "  , [OtherPayments_Credit] = @OtherPayments_Credit   "
                sSQL &= "  , [OtherPayments_Debit] = @OtherPayments_Debit   "
                sSQL &= "  , [OtherPayments_Name] = @OtherPayments_Name   "
                sSQL &= "  , [OverShort_Check] = @OverShort_Check   "
                sSQL &= "  , [OverShort_Credit] = @OverShort_Credit   "
                sSQL &= "  , [OverShort_Debit] = @OverShort_Debit   "
                sSQL &= "  , [OverShort_Name] = @OverShort_Name   "
                sSQL &= "  , [PaperItems_Check] = @PaperItems_Check   "
                sSQL &= "  , [PaperItems_Credit] = @PaperItems_Credit   "
                sSQL &= "  , [PaperItems_Debit] = @PaperItems_Debit   "
                sSQL &= "  , [PaperItems_Name] = @PaperItems_Name   "
                sSQL &= "  , [Prefix] = @Prefix   "
                sSQL &= "  , [PST_Check] = @PST_Check   "
                sSQL &= "  , [PST_Credit] = @PST_Credit   "
                sSQL &= "  , [PST_Debit] = @PST_Debit   "
                sSQL &= "  , [PST_Name] = @PST_Name   "
                sSQL &= "  , [SkipTheDishes_Check] = @SkipTheDishes_Check   "
                sSQL &= "  , [SkipTheDishes_Credit] = @SkipTheDishes_Credit   "
                sSQL &= "  , [SkipTheDishes_Debit] = @SkipTheDishes_Debit   "
                sSQL &= "  , [SkipTheDishes_Name] = @SkipTheDishes_Name   "
                sSQL &= "  , [SummaryNonProducts_Check] = @SummaryNonProducts_Check   "
                sSQL &= "  , [SummaryNonProducts_Credit] = @SummaryNonProducts_Credit   "
                sSQL &= "  , [SummaryNonProducts_Debit] = @SummaryNonProducts_Debit   "
                sSQL &= "  , [SummaryNonProducts_Name] = @SummaryNonProducts_Name   "
                sSQL &= "  , [SummaryProducts_Check] = @SummaryProducts_Check   "
                sSQL &= "  , [SummaryProducts_Credit] = @SummaryProducts_Credit   "
                sSQL &= "  , [SummaryProducts_Debit] = @SummaryProducts_Debit   "
                sSQL &= "  , [SummaryProducts_Name] = @SummaryProducts_Name   "
                sSQL &= "  , [Uber_Check] = @Uber_Check   "
                sSQL &= "  , [Uber_Credit] = @Uber_Credit   "
                sSQL &= "  , [Uber_Debit] = @Uber_Debit   "
                sSQL &= "  , [Uber_Name] = @Uber_Name   "
                sSQL &= "  , [Visa_Check] = @Visa_Check   "
                sSQL &= "  , [Visa_Credit] = @Visa_Credit   "
                sSQL &= "  , [Visa_Debit] = @Visa_Debit   "
                sSQL &= "  , [Visa_Name] = @Visa_Name   "
                sSQL &= "  , [Visa_Check_Mobile] = @Visa_Check_Mobile   "
                sSQL &= "  , [Visa_Credit_Mobile] = @Visa_Credit_Mobile   "
                sSQL &= "  , [Visa_Debit_Mobile] = @Visa_Debit_Mobile   "
                sSQL &= "  , [Visa_Name_Mobile] = @Visa_Name_Mobile   "
                ' tblCompanies_ID is rewritten as well, so saving a chart that holds another
                ' store's ID moves the chart to that store.
                sSQL &= " WHERE [ID]  =  " & MyStructure.ID & "  "

            End If

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            ' OleDb binds parameters by position, not by name. These AddWithValue calls must
            ' therefore follow the exact order of the placeholders. The INSERT column list and the
            ' UPDATE SET list share one order, so a single set of calls serves either branch;
            ' adding a column means adding its parameter at the same position in both.
            cmdDB.Parameters.AddWithValue("@tblCompanies_ID", MyStructure.tblCompanies_ID)
            ' From here on each value goes through ObjectToDatabase with the same three False
            ' arguments, while tblCompanies_ID above goes in as the raw Long.
            cmdDB.Parameters.AddWithValue("@Amex_Check", ObjectToDatabase(MyStructure.Amex_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@Amex_Credit", ObjectToDatabase(MyStructure.Amex_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Amex_Debit", ObjectToDatabase(MyStructure.Amex_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Amex_Name", ObjectToDatabase(MyStructure.Amex_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@Amex_Check_Mobile", ObjectToDatabase(MyStructure.Amex_Check_Mobile, False, False, False))
            cmdDB.Parameters.AddWithValue("@Amex_Credit_Mobile", ObjectToDatabase(MyStructure.Amex_Credit_Mobile, False, False, False))
            cmdDB.Parameters.AddWithValue("@Amex_Debit_Mobile", ObjectToDatabase(MyStructure.Amex_Debit_Mobile, False, False, False))
            cmdDB.Parameters.AddWithValue("@Amex_Name_Mobile", ObjectToDatabase(MyStructure.Amex_Name_Mobile, False, False, False))
            cmdDB.Parameters.AddWithValue("@Cash_Check", ObjectToDatabase(MyStructure.Cash_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@Cash_Credit", ObjectToDatabase(MyStructure.Cash_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Cash_Debit", ObjectToDatabase(MyStructure.Cash_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Cash_Name", ObjectToDatabase(MyStructure.Cash_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@chkSales", ObjectToDatabase(MyStructure.chkSales, False, False, False))
            cmdDB.Parameters.AddWithValue("@chkGiftCardsOnly", ObjectToDatabase(MyStructure.chkGiftCardsOnly, False, False, False))
            cmdDB.Parameters.AddWithValue("@Deposit1_Credit", ObjectToDatabase(MyStructure.Deposit1_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Deposit1_Debit", ObjectToDatabase(MyStructure.Deposit1_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Deposit1_Name", ObjectToDatabase(MyStructure.Deposit1_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@Deposit1_Name2", ObjectToDatabase(MyStructure.Deposit1_Name2, False, False, False))
            cmdDB.Parameters.AddWithValue("@Deposit1_Check", ObjectToDatabase(MyStructure.Deposit1_Check, False, False, False))
            ' The Difference members fill the Difference_ columns, with DifferenceDescription
            ' going to Difference_Name.
            cmdDB.Parameters.AddWithValue("@Difference_Credit", ObjectToDatabase(MyStructure.DifferenceCredit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Difference_Debit", ObjectToDatabase(MyStructure.DifferenceDebit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Difference_Name", ObjectToDatabase(MyStructure.DifferenceDescription, False, False, False))
            cmdDB.Parameters.AddWithValue("@DifferenceEnable", ObjectToDatabase(MyStructure.DifferenceEnable, False, False, False))
            cmdDB.Parameters.AddWithValue("@Donation_Check", ObjectToDatabase(MyStructure.Donation_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@Donation_Credit", ObjectToDatabase(MyStructure.Donation_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Donation_Debit", ObjectToDatabase(MyStructure.Donation_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Donation_Name", ObjectToDatabase(MyStructure.Donation_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@DoorDash_Check", ObjectToDatabase(MyStructure.DoorDash_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@DoorDash_Credit", ObjectToDatabase(MyStructure.DoorDash_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@DoorDash_Debit", ObjectToDatabase(MyStructure.DoorDash_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@DoorDash_Name", ObjectToDatabase(MyStructure.DoorDash_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@FoodItems_Check", ObjectToDatabase(MyStructure.FoodItems_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@FoodItems_Credit", ObjectToDatabase(MyStructure.FoodItems_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@FoodItems_Debit", ObjectToDatabase(MyStructure.FoodItems_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@FoodItems_Name", ObjectToDatabase(MyStructure.FoodItems_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@Gift_Card_Check", ObjectToDatabase(MyStructure.Gift_Card_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@Gift_Card_Credit", ObjectToDatabase(MyStructure.Gift_Card_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Gift_Card_Debit", ObjectToDatabase(MyStructure.Gift_Card_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Gift_Card_Name", ObjectToDatabase(MyStructure.Gift_Card_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@GST_Check", ObjectToDatabase(MyStructure.GST_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@GST_Credit", ObjectToDatabase(MyStructure.GST_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@GST_Debit", ObjectToDatabase(MyStructure.GST_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@GST_Name", ObjectToDatabase(MyStructure.GST_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@HST_Check", ObjectToDatabase(MyStructure.HST_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@HST_Credit", ObjectToDatabase(MyStructure.HST_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@HST_Debit", ObjectToDatabase(MyStructure.HST_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@HST_Name", ObjectToDatabase(MyStructure.HST_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@Interac_Check", ObjectToDatabase(MyStructure.Interac_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@Interac_Credit", ObjectToDatabase(MyStructure.Interac_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Interac_Debit", ObjectToDatabase(MyStructure.Interac_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Interac_Name", ObjectToDatabase(MyStructure.Interac_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@InteracMobile_Check", ObjectToDatabase(MyStructure.InteracMobile_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@InteracMobile_Credit", ObjectToDatabase(MyStructure.InteracMobile_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@InteracMobile_Debit", ObjectToDatabase(MyStructure.InteracMobile_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@InteracMobile_Name", ObjectToDatabase(MyStructure.InteracMobile_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@MasterCard_Check", ObjectToDatabase(MyStructure.MasterCard_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@MasterCard_Credit", ObjectToDatabase(MyStructure.MasterCard_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@MasterCard_Debit", ObjectToDatabase(MyStructure.MasterCard_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@MasterCard_Name", ObjectToDatabase(MyStructure.MasterCard_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@MasterCard_Check_Mobile", ObjectToDatabase(MyStructure.MasterCard_Check_Mobile, False, False, False))
            cmdDB.Parameters.AddWithValue("@MasterCard_Credit_Mobile", ObjectToDatabase(MyStructure.MasterCard_Credit_Mobile, False, False, False))
            cmdDB.Parameters.AddWithValue("@MasterCard_Debit_Mobile", ObjectToDatabase(MyStructure.MasterCard_Debit_Mobile, False, False, False))
            cmdDB.Parameters.AddWithValue("@MasterCard_Name_Mobile", ObjectToDatabase(MyStructure.MasterCard_Name_Mobile, False, False, False))
            cmdDB.Parameters.AddWithValue("@McDelivery_Check", ObjectToDatabase(MyStructure.McDelivery_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@McDelivery_Credit", ObjectToDatabase(MyStructure.McDelivery_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@McDelivery_Debit", ObjectToDatabase(MyStructure.McDelivery_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@McDelivery_Name", ObjectToDatabase(MyStructure.McDelivery_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@McDonation_Check", ObjectToDatabase(MyStructure.McDonation_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@McDonation_Credit", ObjectToDatabase(MyStructure.McDonation_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@McDonation_Debit", ObjectToDatabase(MyStructure.McDonation_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@McDonation_Name", ObjectToDatabase(MyStructure.McDonation_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@MultipleDailyCashDeposits", ObjectToDatabase(MyStructure.MultipleDailyCashDeposits, False, False, False))
            cmdDB.Parameters.AddWithValue("@NonProduct_Check", ObjectToDatabase(MyStructure.NonProduct_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@NonProduct_Credit", ObjectToDatabase(MyStructure.NonProduct_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@NonProduct_Debit", ObjectToDatabase(MyStructure.NonProduct_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@NonProduct_Name", ObjectToDatabase(MyStructure.NonProduct_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@OperatingSupplies_Check", ObjectToDatabase(MyStructure.OperatingSupplies_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@OperatingSupplies_Credit", ObjectToDatabase(MyStructure.OperatingSupplies_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@OperatingSupplies_Debit", ObjectToDatabase(MyStructure.OperatingSupplies_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@OperatingSupplies_Name", ObjectToDatabase(MyStructure.OperatingSupplies_Name, False, False, False))
            ' The OtherCreditSales members fill the Other_Credit_Sales_ columns.
            cmdDB.Parameters.AddWithValue("@Other_Credit_Sales_Check", ObjectToDatabase(MyStructure.OtherCreditSales_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@Other_Credit_Sales_Credit", ObjectToDatabase(MyStructure.OtherCreditSales_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Other_Credit_Sales_Debit", ObjectToDatabase(MyStructure.OtherCreditSales_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Other_Credit_Sales_Name", ObjectToDatabase(MyStructure.OtherCreditSales_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@OtherPayments_Check", ObjectToDatabase(MyStructure.OtherPayments_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@OtherPayments_Credit", ObjectToDatabase(MyStructure.OtherPayments_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@OtherPayments_Debit", ObjectToDatabase(MyStructure.OtherPayments_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@OtherPayments_Name", ObjectToDatabase(MyStructure.OtherPayments_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@OverShort_Check", ObjectToDatabase(MyStructure.OverShort_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@OverShort_Credit", ObjectToDatabase(MyStructure.OverShort_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@OverShort_Debit", ObjectToDatabase(MyStructure.OverShort_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@OverShort_Name", ObjectToDatabase(MyStructure.OverShort_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@PaperItems_Check", ObjectToDatabase(MyStructure.PaperItems_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@PaperItems_Credit", ObjectToDatabase(MyStructure.PaperItems_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@PaperItems_Debit", ObjectToDatabase(MyStructure.PaperItems_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@PaperItems_Name", ObjectToDatabase(MyStructure.PaperItems_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@Prefix", ObjectToDatabase(MyStructure.Prefix, False, False, False))
            cmdDB.Parameters.AddWithValue("@PST_Check", ObjectToDatabase(MyStructure.PST_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@PST_Credit", ObjectToDatabase(MyStructure.PST_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@PST_Debit", ObjectToDatabase(MyStructure.PST_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@PST_Name", ObjectToDatabase(MyStructure.PST_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@SkipTheDishes_Check", ObjectToDatabase(MyStructure.SkipTheDishes_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@SkipTheDishes_Credit", ObjectToDatabase(MyStructure.SkipTheDishes_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@SkipTheDishes_Debit", ObjectToDatabase(MyStructure.SkipTheDishes_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@SkipTheDishes_Name", ObjectToDatabase(MyStructure.SkipTheDishes_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@SummaryNonProducts_Check", ObjectToDatabase(MyStructure.SummaryNonProducts_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@SummaryNonProducts_Credit", ObjectToDatabase(MyStructure.SummaryNonProducts_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@SummaryNonProducts_Debit", ObjectToDatabase(MyStructure.SummaryNonProducts_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@SummaryNonProducts_Name", ObjectToDatabase(MyStructure.SummaryNonProducts_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@SummaryProducts_Check", ObjectToDatabase(MyStructure.SummaryProducts_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@SummaryProducts_Credit", ObjectToDatabase(MyStructure.SummaryProducts_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@SummaryProducts_Debit", ObjectToDatabase(MyStructure.SummaryProducts_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@SummaryProducts_Name", ObjectToDatabase(MyStructure.SummaryProducts_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@Uber_Check", ObjectToDatabase(MyStructure.Uber_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@Uber_Credit", ObjectToDatabase(MyStructure.Uber_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Uber_Debit", ObjectToDatabase(MyStructure.Uber_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Uber_Name", ObjectToDatabase(MyStructure.Uber_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@Visa_Check", ObjectToDatabase(MyStructure.Visa_Check, False, False, False))
            cmdDB.Parameters.AddWithValue("@Visa_Credit", ObjectToDatabase(MyStructure.Visa_Credit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Visa_Debit", ObjectToDatabase(MyStructure.Visa_Debit, False, False, False))
            cmdDB.Parameters.AddWithValue("@Visa_Name", ObjectToDatabase(MyStructure.Visa_Name, False, False, False))
            cmdDB.Parameters.AddWithValue("@Visa_Check_Mobile", ObjectToDatabase(MyStructure.Visa_Check_Mobile, False, False, False))
            cmdDB.Parameters.AddWithValue("@Visa_Credit_Mobile", ObjectToDatabase(MyStructure.Visa_Credit_Mobile, False, False, False))
            cmdDB.Parameters.AddWithValue("@Visa_Debit_Mobile", ObjectToDatabase(MyStructure.Visa_Debit_Mobile, False, False, False))
            cmdDB.Parameters.AddWithValue("@Visa_Name_Mobile", ObjectToDatabase(MyStructure.Visa_Name_Mobile, False, False, False))
            ' Debug output of the full statement before it runs.
            Debug.Print(ReturnFullSQLFromCommand(cmdDB))

            cmdDB.ExecuteNonQuery()

            If bAddNewRecord Then
                ' From here on MyStructure.ID holds the inserted row's key, so a repeat save of
                ' the same structure updates instead of inserting.
                MyStructure.ID = GetIdFromCommand(cmdDB)
            End If

            ' The Syvanix bank and tax mappings and the Premiums mapping are not in the statement
            ' above. This second UPDATE writes them, and it needs the ID that an insert has just
            ' set. The result is True only when both statements succeed. A failure here leaves the
            ' first write in place.
            If SaveMyChartOfAccountsSyvanix(MyStructure) Then
                SaveMyChartOfAccounts = True
            End If

        Catch ex As Exception
            ' An exception in the main statement skips the Syvanix update entirely and gives
            ' False.
            WriteToErrorLog(msModuleName, "SaveMyChartOfAccounts", ex.Message, Erl)
            SaveMyChartOfAccounts = False
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Loads one daily summary by ID, together with its company and chart. The result is True only
    ''' when the row exists and the company loads.
    ''' </summary>
    Public Function GetMyAccountSummary(ByRef MyStructure As AccountingSummary_struc) As Boolean
        GetMyAccountSummary = False

        Dim cmdDB As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader

        Try

            Dim sSQL As String = ""
            sSQL = sSQL & " Select * "
            sSQL = sSQL & " FROM tblAccountingSummary  "
            ' Only the summary's own key selects the row, so the caller sets MyStructure.ID first.
            sSQL = sSQL & " WHERE (((tblAccountingSummary.ID)=" & MyStructure.ID & ")) "

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            dr = cmdDB.ExecuteReader

            If dr.HasRows Then
                Do While dr.Read

                    ' The text form goes to ReturnNothingIfNull, and VB converts its result to
                    ' DateTime on assignment.
                    MyStructure.Entry_Date = ReturnNothingIfNull(dr("Entry_Date").ToString)
                    MyStructure.Export_Date = ReturnNothingIfNull(dr("Export_Date").ToString)
                    ' Exported is taken as the column object and converted to Boolean on
                    ' assignment.
                    MyStructure.Exported = dr("Exported")
                    MyStructure.Import_Date = ReturnNothingIfNull(dr("Import_Date").ToString)

                    ' ToString turns a NULL into an empty string before MakeZeroIfNull sees it,
                    ' unlike SaveMyAccountingSummary, which passes the raw DataRow value.
                    MyStructure.Sales_Amex = MakeZeroIfNull(dr("Sales_Amex").ToString, "")
                    MyStructure.Sales_Amex_Mobile = MakeZeroIfNull(dr("Sales_Amex_Mobile").ToString, "")
                    MyStructure.Sales_Gift_Card = MakeZeroIfNull(dr("Sales_Gift_Card").ToString, "")
                    MyStructure.Sales_Gift_Card_Other = MakeZeroIfNull(dr("Sales_Gift_Card_Other").ToString, "")
                    MyStructure.Sales_Interac = MakeZeroIfNull(dr("Sales_Interac").ToString, "")
                    MyStructure.Sales_MasterCard = MakeZeroIfNull(dr("Sales_MasterCard").ToString, "")
                    MyStructure.Sales_MasterCard_Mobile = MakeZeroIfNull(dr("Sales_MasterCard_Mobile").ToString, "")
                    MyStructure.Sales_Total = MakeZeroIfNull(dr("Sales_Total").ToString, "")
                    MyStructure.Sales_Visa = MakeZeroIfNull(dr("Sales_Visa").ToString, "")
                    MyStructure.Sales_Visa_Mobile = MakeZeroIfNull(dr("Sales_Visa_Mobile").ToString, "")

                    ' Read here because RelatingCompany.ID is copied from it below.
                    MyStructure.tblCompanies_ID = MakeZeroIfNull(dr("tblCompanies_ID").ToString, "")

                    MyStructure.HST = MakeZeroIfNull(dr("HST").ToString, "")
                    MyStructure.GST = MakeZeroIfNull(dr("GST").ToString, "")
                    MyStructure.TVQ = MakeZeroIfNull(dr("TVQ").ToString, "")
                    MyStructure.Sales_Net = MakeZeroIfNull(dr("Sales_Net").ToString, "")
                    MyStructure.Sales_Product = MakeZeroIfNull(dr("Sales_Product").ToString, "")
                    MyStructure.Sales_Non_Product = MakeZeroIfNull(dr("Sales_Non_Product").ToString, "")

                    MyStructure.CountedCash = MakeZeroIfNull(dr("CountedCash").ToString, "")
                    MyStructure.ForeignCash = MakeZeroIfNull(dr("ForeignCash").ToString, "")

                    MyStructure.Flash = MakeZeroIfNull(dr("Flash").ToString, "")
                    MyStructure.JCB = MakeZeroIfNull(dr("JCB").ToString, "")
                    MyStructure.GiftCertificate = MakeZeroIfNull(dr("GiftCertificate").ToString, "")
                    MyStructure.OtherPayments = MakeZeroIfNull(dr("OtherPayments").ToString, "")

                    MyStructure.McDelivery = MakeZeroIfNull(dr("McDelivery").ToString, "")
                    MyStructure.TotalCreditSales = MakeZeroIfNull(dr("TotalCreditSales").ToString, "")
                    MyStructure.Deposit = MakeZeroIfNull(dr("Deposit").ToString, "")
                    MyStructure.OverShort = MakeZeroIfNull(dr("OverShort").ToString, "")
                    MyStructure.OtherCreditSales = MakeZeroIfNull(dr("OtherCreditSales").ToString, "")
                    MyStructure.Uber = MakeZeroIfNull(dr("Uber").ToString, "")
                    MyStructure.SkipTheDishes = MakeZeroIfNull(dr("SkipTheDishes").ToString, "")
                    MyStructure.McDonation = MakeZeroIfNull(dr("McDonation").ToString, "")
                    MyStructure.Donation = MakeZeroIfNull(dr("Donation").ToString, "")

                    MyStructure.UberRefund = MakeZeroIfNull(dr("UberRefund").ToString, "")
                    MyStructure.DoorDash = MakeZeroIfNull(dr("DoorDash").ToString, "")
                    MyStructure.DoorDashCredit = MakeZeroIfNull(dr("DoorDashCredit").ToString, "")
                    MyStructure.InteracMobile = MakeZeroIfNull(dr("InteracMobile").ToString, "")
                    MyStructure.OtherPayments = MakeZeroIfNull(dr("OtherPayments").ToString, "")

                    ' GetMyCompany reports True only when the store's chart also loads, so this
                    ' summary's result depends on the summary row, the store row and the chart
                    ' lookup together.
                    MyStructure.RelatingCompany.ID = MyStructure.tblCompanies_ID
                    If GetMyCompany(MyStructure.RelatingCompany) Then
                        GetMyAccountSummary = True
                    End If
                Loop 'While dr.Read
            End If 'If dr.HasRows Then
        Catch ex As Exception
            ' Debug output only; no error-log entry is written and the result stays False.
            Debug.Print(ex.Message)
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
            dr = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns the ledger account mapped to an invoice category or tax label for one store. The
    ''' chart is read from the database on every call.
    ''' </summary>
    Public Function GL_AccountNumberFromDescription(ByVal sDescription As String, ByVal CompanyID As Long, Optional bCredit As Boolean = True) As String
        ' An empty string is the result for an unmatched label, a failed chart load or an error.
        GL_AccountNumberFromDescription = ""

        Try
            ' A fresh chart on every call, so nothing is cached: a chart saved a moment earlier is
            ' what the next call uses.
            Dim MyChart As New ChartOfAccount_struc
            MyChart.tblCompanies_ID = CompanyID
            ' Loads by company, the same way GetMyCompany does.
            If GetMyChartOfAccounts(MyChart, True) Then

                ' Matching ignores case through ToUpper. French and English category labels map to
                ' the same accounts, TPS uses the GST accounts and TVQ the PST accounts. An
                ' unmatched description returns an empty string. bCredit picks the Credit account,
                ' otherwise the Debit account.
                Select Case sDescription.ToUpper
                    Case "ALIMENT"
                        ' IIf evaluates both members and returns Object; the chosen account text
                        ' is converted to String on assignment.
                        GL_AccountNumberFromDescription = IIf(bCredit, MyChart.FoodItems_Credit, MyChart.FoodItems_Debit)
                    Case "FOURNITURE D'EXPLOITATION"
                        GL_AccountNumberFromDescription = IIf(bCredit, MyChart.OperatingSupplies_Credit, MyChart.OperatingSupplies_Debit)
                    Case "NON-PRODUIT"
                        GL_AccountNumberFromDescription = IIf(bCredit, MyChart.NonProduct_Credit, MyChart.NonProduct_Debit)
                    Case "PAPIER"
                        GL_AccountNumberFromDescription = IIf(bCredit, MyChart.PaperItems_Credit, MyChart.PaperItems_Debit)
                    Case "ARTICLE PROMOTIONNEL"
                        ' The French label for the Premiums group.
                        GL_AccountNumberFromDescription = IIf(bCredit, MyChart.Premiums_Credit, MyChart.Premiums_Debit)

                    Case "FOOD ITEMS"
                        GL_AccountNumberFromDescription = IIf(bCredit, MyChart.FoodItems_Credit, MyChart.FoodItems_Debit)
                    Case "NON-PRODUCT"
                        GL_AccountNumberFromDescription = IIf(bCredit, MyChart.NonProduct_Credit, MyChart.NonProduct_Debit)
                    Case "OPERATING SUPPLIES"
                        GL_AccountNumberFromDescription = IIf(bCredit, MyChart.OperatingSupplies_Credit, MyChart.OperatingSupplies_Debit)
                    ' Example: "paper items" becomes PAPER ITEMS after ToUpper, so with bCredit
                    ' False the store's PaperItems_Debit is returned.
                    Case "PAPER ITEMS"
                        GL_AccountNumberFromDescription = IIf(bCredit, MyChart.PaperItems_Credit, MyChart.PaperItems_Debit)
                    Case "PREMIUMS"
                        GL_AccountNumberFromDescription = IIf(bCredit, MyChart.Premiums_Credit, MyChart.Premiums_Debit)

                    Case "HST"
                        GL_AccountNumberFromDescription = IIf(bCredit, MyChart.HST_Credit, MyChart.HST_Debit)
                    Case "GST"
                        GL_AccountNumberFromDescription = IIf(bCredit, MyChart.GST_Credit, MyChart.GST_Debit)
                    Case "PST"
                        GL_AccountNumberFromDescription = IIf(bCredit, MyChart.PST_Credit, MyChart.PST_Debit)
                    Case "TPS"
                        GL_AccountNumberFromDescription = IIf(bCredit, MyChart.GST_Credit, MyChart.GST_Debit)
                    Case "TVQ"
                        GL_AccountNumberFromDescription = IIf(bCredit, MyChart.PST_Credit, MyChart.PST_Debit)

                End Select
            End If

        Catch ex As Exception
            ' On an exception the result stays an empty string, the same as an unmatched label.
            WriteToErrorLog(msModuleName, "GL_AccountNumberFromDescription", ex.Message, Erl)
        End Try

    End Function

    ''' <summary>
    ''' Loads an invoice header and its detail lines by invoice ID. The result is True only when the
    ''' invoice row exists and its company loads.
    ''' </summary>
    Public Function GetMySyvanixInvoice(ByRef MyStructure As SyvanixInvoice_struc) As Boolean
        GetMySyvanixInvoice = False

        Dim cmdDB As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader

        Try

            Dim sSQL As String = ""
            ' Both tables have an ID column, so each ID is also exposed under its own alias to
            ' keep the two apart in the combined row.
            sSQL &= " SELECT tblSyvanixInvoices.*, tblSyvanixInvoices.ID AS InvoiceID, tblSyvanixInvoicesDetails.*, tblSyvanixInvoicesDetails.ID AS DetailID "
            ' Joined on tblSyvanixInvoices_ID, the column each detail line carries when
            ' SaveMySyvanixInvoiceDetails writes it.
            sSQL &= " FROM tblSyvanixInvoices LEFT JOIN tblSyvanixInvoicesDetails ON tblSyvanixInvoices.ID = tblSyvanixInvoicesDetails.tblSyvanixInvoices_ID  "
            ' Selects by the invoice key, which the caller sets before calling.
            sSQL &= " WHERE (((tblSyvanixInvoices.ID)=" & MyStructure.ID & ")) "
            ' Detail lines come back in the SortOrder that SaveMySyvanixInvoiceDetails derives from
            ' each category.
            sSQL &= " ORDER BY tblSyvanixInvoicesDetails.SortOrder "

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            dr = cmdDB.ExecuteReader

            If dr.HasRows Then
                ' Starts at -1 so the first row is index 0, both for the header test and for
                ' Details.
                Dim iCounter As Integer = -1
                Do While dr.Read
                    iCounter += 1
                    If iCounter = 0 Then
                        'Store invoice information once. 
                        MyStructure.tblCompanies_ID = ReturnNothingIfNull(dr("tblCompanies_ID").ToString)
                        ' Both dates become yyyy-MM-dd HH:mm:ss text and are converted back to
                        ' DateTime on assignment.
                        MyStructure.ImportDate = Format(dr("ImportDate"), "yyyy-MM-dd HH:mm:ss")
                        MyStructure.InvoiceNumber = ReturnNothingIfNull(dr("InvoiceNumber").ToString)
                        MyStructure.InvoiceDate = Format(dr("InvoiceDate"), "yyyy-MM-dd HH:mm:ss")
                        MyStructure.InvoiceDateText = ReturnNothingIfNull(dr("InvoiceDateText").ToString)
                        MyStructure.Status = ReturnNothingIfNull(dr("Status").ToString)
                        MyStructure.InvoiceTotal = MakeZeroIfNull(dr("InvoiceTotal").ToString, "")
                        ' Exported and Export_Date are read as text through ReturnNothingIfNull
                        ' and converted to Boolean and DateTime on assignment.
                        MyStructure.Exported = ReturnNothingIfNull(dr("Exported").ToString)
                        MyStructure.Export_Date = ReturnNothingIfNull(dr("Export_Date").ToString)

                        MyStructure.GST = MakeZeroIfNull(dr("GST").ToString, "")
                        MyStructure.PST = MakeZeroIfNull(dr("PST").ToString, "")
                        ' RowID ties this header to its source row; it is the column
                        ' SaveMySyvanixInvoice searches to find an invoice already stored.
                        MyStructure.RowID = ReturnNothingIfNull(dr("RowID").ToString)
                        ' Copied so GetMyCompany loads the store and its chart; that call alone
                        ' decides whether the result becomes True.
                        MyStructure.RelatingCompany.ID = MyStructure.tblCompanies_ID
                        If GetMyCompany(MyStructure.RelatingCompany) Then
                            GetMySyvanixInvoice = True
                        End If
                    End If
                    ' The LEFT JOIN gives one row per detail line. Header fields are therefore
                    ' taken from the first row only, while every row, the first included, adds one
                    ' detail entry. An invoice with no detail lines still returns one row with
                    ' null detail columns, which yields a single detail entry.
                    ReDim Preserve MyStructure.Details(iCounter)
                    ' With no detail line, the joined Amount is NULL and arrives at MakeZeroIfNull
                    ' as an empty string.
                    MyStructure.Details(iCounter).Amount = MakeZeroIfNull(dr("Amount").ToString, "")
                    MyStructure.Details(iCounter).Category = ReturnNothingIfNull(dr("Category").ToString)
                    ' DetailID is the alias for the detail row's own key, so the header's ID is
                    ' not picked up here.
                    MyStructure.Details(iCounter).ID = MakeZeroIfNull(dr("DetailID").ToString, "")


                Loop 'While dr.Read
            Else

            End If

        Catch ex As Exception
            ' Debug output only; the result stays False, and Details may already hold the lines
            ' read before the error.
            Debug.Print(ex.Message)
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
            dr = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Fills MyStructure with the cash deposits of one summary, ordered by SequenceNumber. The
    ''' result is True also when there are no deposits, and the array is then left as passed. It is
    ''' False only on error.
    ''' </summary>
    Public Function GetMyAccountSummaryDeposits(ByVal AccountSummaryID As Long, ByRef MyStructure() As AccountingSummaryDeposit_struc) As Boolean
        GetMyAccountSummaryDeposits = False

        Dim cmdDB As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        Dim sSQL As String
        ' No initial value is written; VB starts an Integer local at 0, which the first increment
        ' below relies on.
        Dim iCounter As Integer

        Try

            sSQL = ""
            sSQL &= " SELECT * "
            sSQL &= " FROM tblAccountingSummaryCashDeposits  "
            ' The same key that SaveMyAccountingSummaryDeposit stores in tblAccountingSummary_ID.
            sSQL &= " WHERE (((tblAccountingSummaryCashDeposits.tblAccountingSummary_ID)=" & AccountSummaryID & ")) "
            ' The stored SequenceNumber only fixes the order in which deposits receive positions
            ' 1, 2, 3 below.
            sSQL &= " ORDER BY tblAccountingSummaryCashDeposits.SequenceNumber "

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            dr = cmdDB.ExecuteReader

            If dr.HasRows Then
                Do While dr.Read
                    ' iCounter starts at 0 and is incremented before use, so the first deposit
                    ' lands at index 1 and element 0 keeps default values. For example, three
                    ' deposits give an array of four elements, with indexes 1 to 3 filled.
                    iCounter += 1
                    ' Each ReDim Preserve sets the upper bound to exactly iCounter while keeping
                    ' earlier elements, so a longer array passed in is cut down to fit the
                    ' deposits read.
                    ReDim Preserve MyStructure(iCounter)

                    MyStructure(iCounter).BagLabelCode = ReturnNothingIfNull(dr("BagLabelCode").ToString)
                    MyStructure(iCounter).Cash = MakeZeroIfNull(dr("Cash").ToString, "")
                    MyStructure(iCounter).ForeignCash = MakeZeroIfNull(dr("ForeignCash").ToString, "")
                    MyStructure(iCounter).ID = MakeZeroIfNull(dr("ID").ToString, "")
                    MyStructure(iCounter).PreparedBy = ReturnNothingIfNull(dr("PreparedBy").ToString)
                    ' SequenceNumber is replaced by the position in the array (1, 2, 3 and so on)
                    ' rather than the stored value.
                    MyStructure(iCounter).SequenceNumber = iCounter
                    MyStructure(iCounter).tblAccountingSummary_ID = MakeZeroIfNull(dr("tblAccountingSummary_ID").ToString, "")
                    MyStructure(iCounter).Total = MakeZeroIfNull(dr("Total").ToString, "")


                Loop 'While dr.Read
            End If

            ' Reached whether or not any deposit was found; only an exception leaves the result
            ' False.
            GetMyAccountSummaryDeposits = True

        Catch ex As Exception
            ' Debug output only; the array may already hold the deposits read before the error.
            Debug.Print(ex.Message)
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
            dr = Nothing
        End Try


    End Function

    ''' <summary>
    ''' Sets or clears the export mark of one row. This works on any table with ID, Exported and
    ''' Export_Date columns, and tblSyvanixInvoices has all three. The default is the daily summary
    ''' table.
    ''' </summary>
    Public Function UpdateExportedFlag(ByVal ID As Long, ByVal MarkAsExported As Boolean, Optional ByVal sTableName As String = "tblAccountingSummary") As Boolean
        UpdateExportedFlag = False

        Dim cmdDB As New OleDb.OleDbCommand
        Try


            Dim sSQL As String = ""

            ' sTableName is inserted as given, so it must name an existing table.
            sSQL &= " UPDATE " & sTableName & " SET "
            sSQL &= " [Exported] = @Exported, [Export_Date] = @Export_Date "
            sSQL &= " WHERE [ID]  =  " & ID & "  "

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            ' Exported is added before Export_Date, matching the SET order, since OleDb matches
            ' parameters by position.
            cmdDB.Parameters.AddWithValue("@Exported", MarkAsExported)
            ' Marking stores the current time as yyyy-MM-dd HH:mm:ss text. Unmarking sets
            ' Export_Date back to NULL.
            If MarkAsExported Then
                cmdDB.Parameters.AddWithValue("@Export_Date", Format(Now, "yyyy-MM-dd HH:mm:ss"))
            Else
                cmdDB.Parameters.AddWithValue("@Export_Date", DBNull.Value)
            End If
            ' The number of rows changed is not checked, so an ID with no matching row still gives
            ' True.
            cmdDB.ExecuteNonQuery()

            UpdateExportedFlag = True

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SaveMyCompany", ex.Message, Erl)
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Inserts or updates a company. A zero ID is first resolved through Reference_Number, and a
    ''' newly inserted ID is written back into MyCompany.
    ''' </summary>
    Public Function SaveMyCompany(ByRef MyCompany As Company_Struc) As Boolean
        SaveMyCompany = False

        Dim cmdDB As New OleDb.OleDbCommand
        Try

            Dim bAddNewRecord As Boolean = False

            If MyCompany.ID = 0 Then
                ' A new company is first matched by Reference_Number, so saving a store that is
                ' already on file updates it instead of adding a duplicate. Apostrophes are
                ' doubled for the quoted literal.
                MyCompany.ID = GetIDFromSelectStatement("Select ID from tblCompanies Where tblCompanies.Reference_Number = '" & Replace(MyCompany.Reference_Number, "'", "''") & "'")
            End If
            ' Decided after the lookup: an ID still at 0 means no stored store has this reference
            ' number, so a row is inserted.
            bAddNewRecord = MyCompany.ID = 0

            Dim sSQL As String = ""
            If bAddNewRecord Then
                sSQL &= " INSERT INTO tblCompanies "
                ' Gift_Card_Account is read by GetMyCompany but not written here. The chart of
                ' accounts is saved separately.
                sSQL &= "  ([Company_Name], [Unique_Number], [Reference_Number], [Clearview_Name], [Path_Import], [Path_Export], [Credit_Account] )"
                ' Seven placeholders, in the same order as the columns above and as the
                ' AddWithValue calls below; the UPDATE branch keeps that order too.
                sSQL &= " VALUES (@Company_Name, @Unique_Number, @Reference_Number, @Clearview_Name, @Path_Import, @Path_Export, @Credit_Account) "
            Else
                sSQL &= " UPDATE tblCompanies SET "
                sSQL &= " [Company_Name] = @Company_Name, [Unique_Number] = @Unique_Number, [Reference_Number] = @Reference_Number, [Clearview_Name] = @Clearview_Name, [Path_Import] = @Path_Import, [Path_Export] = @Path_Export, [Credit_Account] = @Credit_Account "
                sSQL &= " WHERE [ID]  =  " & MyCompany.ID & "  "
            End If

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            ' Text members go through ObjectToString, while Unique_Number goes in as the Integer
            ' itself.
            cmdDB.Parameters.AddWithValue("@Company_Name", ObjectToString(MyCompany.Company_Name))
            cmdDB.Parameters.AddWithValue("@Unique_Number", MyCompany.Unique_Number)
            cmdDB.Parameters.AddWithValue("@Reference_Number", ObjectToString(MyCompany.Reference_Number))
            cmdDB.Parameters.AddWithValue("@Clearview_Name", ObjectToString(MyCompany.Clearview_Name))
            cmdDB.Parameters.AddWithValue("@Path_Import", ObjectToString(MyCompany.Path_Import))
            cmdDB.Parameters.AddWithValue("@Path_Export", ObjectToString(MyCompany.Path_Export))
            cmdDB.Parameters.AddWithValue("@Credit_Account", ObjectToString(MyCompany.Credit_Account))
            cmdDB.ExecuteNonQuery()

            If bAddNewRecord Then
                ' The new key is written back so later saves of the same structure update this
                ' row.
                MyCompany.ID = GetIdFromCommand(cmdDB)
            End If
            ' The result is True only when the row ends up with an ID above zero.
            If MyCompany.ID > 0 Then
                SaveMyCompany = True
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SaveMyCompany", ex.Message, Erl)
            ' On an exception the result is False, though MyCompany.ID may already hold the key
            ' found by the Reference_Number lookup.
            SaveMyCompany = False
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Opens the connection through ConnectToDatabase and loads every tblConfiguration row into
    ''' goMyConfiguration. With several rows, the last one read wins. The result is False when the
    ''' connection fails or the table is empty.
    ''' </summary>
    Public Function GetMyConfiguration() As Boolean
        GetMyConfiguration = False

        Dim cmdDB As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader

        Try

            Dim sSQL As String = ""

            sSQL = sSQL & " SELECT * "
            sSQL = sSQL & " FROM tblConfiguration  "

            ' Within this module only this function calls ConnectToDatabase; when it returns False
            ' nothing is read and the result stays False.
            If ConnectToDatabase(db, "") Then
                cmdDB = New OleDb.OleDbCommand(sSQL, db)
                dr = cmdDB.ExecuteReader

                If dr.HasRows Then
                    Do While dr.Read

                        goMyConfiguration.ID = dr("ID").ToString
                        goMyConfiguration.ClearViewMultiUser = dr("ClearViewMultiUser").ToString
                        ' DecryptString is called even for an empty stored password, unlike
                        ' LoadGlobalConfiguration, which keeps an empty value empty without
                        ' decrypting.
                        goMyConfiguration.ClearViewPassword = DecryptString(dr("ClearViewPassword").ToString)
                        goMyConfiguration.ClearViewSupName = dr("ClearViewSupName").ToString
                        ' ClearViewURL is read here, while LoadGlobalConfiguration does not read
                        ' it.
                        goMyConfiguration.ClearViewURL = dr("ClearViewURL").ToString
                        goMyConfiguration.ClearViewUserName = dr("ClearViewUserName").ToString

                        ' Set inside the loop, so True means at least one row was read.
                        GetMyConfiguration = True

                    Loop 'While dr.Read
                End If 'If dr.HasRows Then
            End If

        Catch ex As Exception
            ' Debug output only; goMyConfiguration may hold values from a row read before the
            ' error.
            Debug.Print(ex.Message)
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
            dr = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Writes goMyConfiguration to tblConfiguration. Unlike SaveGlobalConfiguration, it writes
    ''' ClearViewURL but not PresentVersion, and it saves no per-user credentials.
    ''' </summary>
    Public Function SaveMyConfiguration() As Boolean
        SaveMyConfiguration = False

        Dim cmdDB As New OleDb.OleDbCommand
        Try

            ' The same insert-or-update choice as SaveGlobalConfiguration, applied to
            ' goMyConfiguration.
            Dim bAddNewRecord As Boolean = goMyConfiguration.ID = 0

            Dim sSQL As String = ""
            If bAddNewRecord Then
                sSQL &= " INSERT INTO tblConfiguration "
                sSQL &= "  ([ClearViewURL], [ClearViewUserName], [ClearViewPassword], [ClearViewSupName], [ClearViewMultiUser] )"
                ' Placeholders follow the column list, and the AddWithValue calls below follow
                ' them; the UPDATE branch lists the same five names in the same order.
                sSQL &= " VALUES (@ClearViewURL, @ClearViewUserName, @ClearViewPassword, @ClearViewSupName, @ClearViewMultiUser) "
            Else
                sSQL &= " UPDATE tblConfiguration SET "
                sSQL &= " [ClearViewURL] = @ClearViewURL, [ClearViewUserName] = @ClearViewUserName, [ClearViewPassword] = @ClearViewPassword, [ClearViewSupName] = @ClearViewSupName, [ClearViewMultiUser] = @ClearViewMultiUser "
                sSQL &= " WHERE [ID]  =  " & goMyConfiguration.ID & "  "
            End If

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            cmdDB.Parameters.AddWithValue("@ClearViewURL", ObjectToString(goMyConfiguration.ClearViewURL))
            cmdDB.Parameters.AddWithValue("@ClearViewUserName", ObjectToString(goMyConfiguration.ClearViewUserName))
            ' The password is encrypted before it is stored, matching the DecryptString call on
            ' load.
            cmdDB.Parameters.AddWithValue("@ClearViewPassword", ObjectToString(EncryptString(goMyConfiguration.ClearViewPassword)))
            cmdDB.Parameters.AddWithValue("@ClearViewSupName", ObjectToString(goMyConfiguration.ClearViewSupName))
            ' The flag goes in as the Boolean itself, without ObjectToString.
            cmdDB.Parameters.AddWithValue("@ClearViewMultiUser", goMyConfiguration.ClearViewMultiUser)

            cmdDB.ExecuteNonQuery()

            If bAddNewRecord Then
                goMyConfiguration.ID = GetIdFromCommand(cmdDB)
            End If
            ' True needs an ID above zero, either the row that was updated or the one just
            ' inserted.
            If goMyConfiguration.ID > 0 Then
                SaveMyConfiguration = True
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SaveMyConfiguration", ex.Message, Erl)
            SaveMyConfiguration = False
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
        End Try


    End Function
    ''' <summary>
    ''' Stores one imported daily summary from a DataRow. ID returns the new row's ID, which
    ''' deposits and donations carry as tblAccountingSummary_ID.
    ''' </summary>
    Public Function SaveMyAccountingSummary(ByRef dr As DataRow, ByRef ID As Long) As Boolean
        SaveMyAccountingSummary = False

        Dim cmdDB As New OleDb.OleDbCommand

        Try

            ' The start entry goes to the log at once; the Finished entry is written only after
            ' the insert succeeds.
            WriteToLog(msModuleName & "\SaveMyAccountingSummary", False)

            ' With the overwrite option on, the earlier summary for the same store and entry date
            ' is removed before the insert, so a re-import replaces that day instead of adding a
            ' second row. With the option off, every call inserts a new row.
            If gbOverwriteExistingRows Then
                ' DeleteExistingRow's result is not checked, so the insert runs even when nothing
                ' was deleted.
                DeleteExistingRow(dr)
            End If



            Dim sSQL As String = ""
            sSQL &= " INSERT INTO tblAccountingSummary "
            ' 36 columns with 36 matching placeholders. Columns not listed, such as Exported and
            ' Export_Date, get whatever the table gives a new row.
            sSQL &= "  ([tblCompanies_ID], [Import_Date], [Entry_Date], [Sales_Total], [Sales_Interac], [Sales_Visa], [Sales_Visa_Mobile], [Sales_MasterCard], [Sales_MasterCard_Mobile], [Sales_Amex], [Sales_Amex_Mobile], [Sales_Gift_Card], [Sales_Gift_Card_Other], [HST], [GST], [TVQ], [Sales_Net], [Sales_Product], [Sales_Non_Product], [CountedCash], [ForeignCash], [Flash], [JCB], [GiftCertificate], [OtherPayments], [McDelivery], [TotalCreditSales], [Deposit], [OverShort], [OtherCreditSales], [Uber], [SkipTheDishes], [UberRefund], [DoorDash], [DoorDashCredit], [InteracMobile] )"
            sSQL &= " VALUES (@tblCompanies_ID, @Import_Date, @Entry_Date, @Sales_Total, @Sales_Interac, @Sales_Visa, @Sales_Visa_Mobile, @Sales_MasterCard, @Sales_MasterCard_Mobile, @Sales_Amex, @Sales_Amex_Mobile, @Sales_Gift_Card, @Sales_Gift_Card_Other, @HST, @GST, @TVQ, @Sales_Net, @Sales_Product, @Sales_Non_Product, @CountedCash, @ForeignCash, @Flash, @JCB, @GiftCertificate, @OtherPayments, @McDelivery, @TotalCreditSales, @Deposit, @OverShort, @OtherCreditSales, @Uber, @SkipTheDishes, @UberRefund, @DoorDash, @DoorDashCredit, @InteracMobile) "

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            ' OleDb binds by position, so the Nth AddWithValue fills the Nth placeholder in VALUES
            ' whatever name it carries. A new column needs its parameter added at the same
            ' position as its placeholder.
            cmdDB.Parameters.AddWithValue("@tblCompanies_ID", CLng(dr("tblCompanies_ID")))
            ' Dates go in as yyyy-MM-dd HH:mm:ss text, and numeric columns pass through
            ' MakeZeroIfNull.
            cmdDB.Parameters.AddWithValue("@Import_Date", Format(dr("Import_Date"), "yyyy-MM-dd HH:mm:ss"))
            cmdDB.Parameters.AddWithValue("@Entry_Date", Format(dr("Entry_Date"), "yyyy-MM-dd HH:mm:ss"))
            ' The raw DataRow value goes to MakeZeroIfNull, not its ToString as in
            ' GetMyAccountSummary.
            cmdDB.Parameters.AddWithValue("@Sales_Total", MakeZeroIfNull(dr("Sales_Total"), ""))
            cmdDB.Parameters.AddWithValue("@Sales_Interac", MakeZeroIfNull(dr("Sales_Interac"), ""))
            cmdDB.Parameters.AddWithValue("@Sales_Visa", MakeZeroIfNull(dr("Sales_Visa"), ""))
            cmdDB.Parameters.AddWithValue("@Sales_Visa_Mobile", MakeZeroIfNull(dr("Sales_Visa_Mobile"), ""))
            cmdDB.Parameters.AddWithValue("@Sales_MasterCard", MakeZeroIfNull(dr("Sales_MasterCard"), ""))
            cmdDB.Parameters.AddWithValue("@Sales_MasterCard_Mobile", MakeZeroIfNull(dr("Sales_MasterCard_Mobile"), ""))
            cmdDB.Parameters.AddWithValue("@Sales_Amex", MakeZeroIfNull(dr("Sales_Amex"), ""))
            cmdDB.Parameters.AddWithValue("@Sales_Amex_Mobile", MakeZeroIfNull(dr("Sales_Amex_Mobile"), ""))
            cmdDB.Parameters.AddWithValue("@Sales_Gift_Card", MakeZeroIfNull(dr("Sales_Gift_Card"), ""))
            cmdDB.Parameters.AddWithValue("@Sales_Gift_Card_Other", MakeZeroIfNull(dr("Sales_Gift_Card_Other"), ""))
            cmdDB.Parameters.AddWithValue("@HST", MakeZeroIfNull(dr("HST"), ""))
            cmdDB.Parameters.AddWithValue("@GST", MakeZeroIfNull(dr("GST"), ""))
            cmdDB.Parameters.AddWithValue("@TVQ", MakeZeroIfNull(dr("TVQ"), ""))
            cmdDB.Parameters.AddWithValue("@Sales_Net", MakeZeroIfNull(dr("Sales_Net"), ""))
            cmdDB.Parameters.AddWithValue("@Sales_Product", MakeZeroIfNull(dr("Sales_Product"), ""))
            cmdDB.Parameters.AddWithValue("@Sales_Non_Product", MakeZeroIfNull(dr("Sales_Non_Product"), ""))
            cmdDB.Parameters.AddWithValue("@CountedCash", MakeZeroIfNull(dr("CountedCash"), ""))
            cmdDB.Parameters.AddWithValue("@ForeignCash", MakeZeroIfNull(dr("ForeignCash"), ""))
            cmdDB.Parameters.AddWithValue("@Flash", MakeZeroIfNull(dr("Flash"), ""))
            cmdDB.Parameters.AddWithValue("@JCB", MakeZeroIfNull(dr("JCB"), ""))
            cmdDB.Parameters.AddWithValue("@GiftCertificate", MakeZeroIfNull(dr("GiftCertificate"), ""))
            cmdDB.Parameters.AddWithValue("@OtherPayments", MakeZeroIfNull(dr("OtherPayments"), ""))
            cmdDB.Parameters.AddWithValue("@McDelivery", MakeZeroIfNull(dr("McDelivery"), ""))
            cmdDB.Parameters.AddWithValue("@TotalCreditSales", MakeZeroIfNull(dr("TotalCreditSales"), ""))
            cmdDB.Parameters.AddWithValue("@Deposit", MakeZeroIfNull(dr("Deposit"), ""))
            cmdDB.Parameters.AddWithValue("@OverShort", MakeZeroIfNull(dr("OverShort"), ""))
            cmdDB.Parameters.AddWithValue("@OtherCreditSales", MakeZeroIfNull(dr("OtherCreditSales"), ""))
            cmdDB.Parameters.AddWithValue("@Uber", MakeZeroIfNull(dr("Uber"), ""))
            cmdDB.Parameters.AddWithValue("@SkipTheDishes", MakeZeroIfNull(dr("SkipTheDishes"), ""))
            cmdDB.Parameters.AddWithValue("@UberRefund", MakeZeroIfNull(dr("UberRefund"), ""))
            cmdDB.Parameters.AddWithValue("@DoorDash", MakeZeroIfNull(dr("DoorDash"), ""))
            cmdDB.Parameters.AddWithValue("@DoorDashCredit", MakeZeroIfNull(dr("DoorDashCredit"), ""))
            cmdDB.Parameters.AddWithValue("@InteracMobile", MakeZeroIfNull(dr("InteracMobile"), ""))
            cmdDB.ExecuteNonQuery()

            ' ID is set only after the insert; after an exception it keeps the caller's value.
            ID = GetIdFromCommand(cmdDB)
            SaveMyAccountingSummary = True


            WriteToLog(msModuleName & "\SaveMyAccountingSummary Finished", False)
        Catch ex As Exception
            ' The error log records the failure, and the caller sees False with ID unchanged.
            WriteToErrorLog(msModuleName, "SaveMyAccountingSummary", ex.Message, Erl)
            SaveMyAccountingSummary = False
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Deletes every tblAccountingSummary row of the DataRow's store on its entry date, so that a
    ''' re-import replaces that day; SaveMyAccountingSummary calls it when gbOverwriteExistingRows
    ''' is set.
    ''' </summary>
    Public Function DeleteExistingRow(ByRef dr As DataRow) As Boolean
        DeleteExistingRow = False

        Dim cmdDB As New OleDb.OleDbCommand

        Try

            ' Converted to Long on assignment; a non-numeric value raises, and the Catch returns
            ' False.
            Dim lCompany As Long = dr("tblCompanies_ID")
            ' The # literal carries no time, so it stands for midnight of that date. Rows on that
            ' date stored with another time of day do not match.
            Dim sEntryDate As String = Format(dr("Entry_Date"), "yyyy-MM-dd")
            ' No delete happens for a store ID of 0 or below, or when the entry date does not
            ' format as a date. The function then returns False.
            If lCompany > 0 Then
            Else : Exit Function
            End If
            If IsDate(sEntryDate) Then
            Else : Exit Function
            End If

            WriteToLog(msModuleName & "\DeleteExistingRow", False)

            Dim sSQL As String = ""
            ' This is Access (Jet) delete syntax, and it removes every summary row of that store
            ' on that date.
            sSQL &= " Delete * FROM tblAccountingSummary "
            ' Both values go into the text: the store ID as digits and the date between # signs.
            sSQL &= " WHERE (((tblAccountingSummary.tblCompanies_ID)= " & lCompany & ")  "
            sSQL &= " AND ((tblAccountingSummary.Entry_Date)=#" & sEntryDate & "#)); "

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            ' The number of rows removed is not checked, so a day with nothing to delete still
            ' gives True.
            cmdDB.ExecuteNonQuery()


            DeleteExistingRow = True
            WriteToLog(msModuleName & "\DeleteExistingRow Finished", False)
        Catch ex As Exception
            ' Debug output only; the caller sees False.
            Debug.Print(ex.Message)
            DeleteExistingRow = False
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Stores one imported supplier invoice header, or updates the stored one with the same RowID
    ''' when overwriting is on.
    ''' </summary>
    Public Function SaveMySyvanixInvoice(ByRef dr As DataRow, ByRef ID As Long) As Boolean
        SaveMySyvanixInvoice = False
        Dim cmdDB As New OleDb.OleDbCommand
        Try

            WriteToLog(msModuleName & "\SaveMySyvanixInvoice", False)

            ' Stays 0 unless the lookup below finds a stored row with this RowID.
            Dim lExistingID As Long = 0
            Dim sStatus As String = ""

            ' An invoice already imported is found by its RowID. GetOneValue leaves lExistingID at
            ' 0 when no row matches, which sends the code on to the insert.
            If GetOneValue("tblSyvanixInvoices", "RowID", dr("RowID"), "Status", sStatus) Then
                ' The Status lookup only gates this one, and both report True unless an error
                ' occurs. lExistingID is a Long passed to a ByRef Object parameter, so VB copies
                ' the found value back into it with a conversion after the call.
                If GetOneValue("tblSyvanixInvoices", "RowID", dr("RowID"), "ID", lExistingID) Then
                    ' An existing invoice is updated in place, keeping its ID, only when the
                    ' overwrite option is on. Otherwise a new row is inserted even if the RowID is
                    ' already stored.
                    If lExistingID > 0 And gbOverwriteExistingRows Then
                        ' The caller's DataRow is changed in place, so it too ends up holding the
                        ' stored ID.
                        dr("ID") = lExistingID
                        If UpdateMySyvanixInvoice(dr) Then
                            ID = lExistingID
                            SaveMySyvanixInvoice = True
                        End If
                        ' The function returns here whether or not the update succeeded, so an
                        ' existing invoice is not also inserted.
                        Exit Function
                    End If
                End If
            End If

            Dim sSQL As String = ""
            sSQL &= " INSERT INTO tblSyvanixInvoices "
            ' Seven columns; Exported and Export_Date get whatever the table gives a new row.
            sSQL &= "  ([tblCompanies_ID], [RowID], [InvoiceNumber], [InvoiceDate], [InvoiceDateText], [Status], [InvoiceTotal])"
            sSQL &= " VALUES (@tblCompanies_ID, @RowID, @InvoiceNumber, @InvoiceDate, @InvoiceDateText, @Status, @InvoiceTotal) "

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            cmdDB.Parameters.AddWithValue("@tblCompanies_ID", CLng(dr("tblCompanies_ID")))
            ' RowID goes in through MakeZeroIfNull, the value later lookups compare against.
            cmdDB.Parameters.AddWithValue("@RowID", MakeZeroIfNull(dr("RowID"), ""))
            cmdDB.Parameters.AddWithValue("@InvoiceNumber", dr("InvoiceNumber"))
            ' Only the date part of InvoiceDate is stored.
            cmdDB.Parameters.AddWithValue("@InvoiceDate", Format(dr("InvoiceDate"), "yyyy-MM-dd"))
            cmdDB.Parameters.AddWithValue("@InvoiceDateText", dr("InvoiceDateText"))
            cmdDB.Parameters.AddWithValue("@Status", dr("Status"))
            cmdDB.Parameters.AddWithValue("@InvoiceTotal", MakeZeroIfNull(dr("InvoiceTotal"), ""))
            cmdDB.ExecuteNonQuery()

            ' The key of the row just inserted, handed back to the caller through the ByRef ID.
            ID = GetIdFromCommand(cmdDB)
            ' The caller gets the new ID both through the ByRef argument and in the row's ID
            ' column.
            dr("ID") = ID
            ' A positive ID is the only test of success for the insert.
            SaveMySyvanixInvoice = ID > 0

            WriteToLog(msModuleName & "\SaveMySyvanixInvoice Finished", False)
        Catch ex As Exception
            ' Debug output only; the caller sees False.
            Debug.Print(ex.Message)
            SaveMySyvanixInvoice = False
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Rewrites an imported invoice found by dr("ID"). SaveMySyvanixInvoice sets that column to the
    ''' existing row's ID before calling.
    ''' </summary>
    Public Function UpdateMySyvanixInvoice(ByRef dr As DataRow) As Boolean
        UpdateMySyvanixInvoice = False
        Dim cmdDB As New OleDb.OleDbCommand
        Try

            WriteToLog(msModuleName & "\UpdateMySyvanixInvoice", False)

            ' SaveMySyvanixInvoice sets this column to a positive stored ID before calling.
            Dim lID As Long = MakeZeroIfNull(dr("ID"), "")
            Dim sSQL As String = ""
            sSQL &= " UPDATE tblSyvanixInvoices SET "
            sSQL &= "    [tblCompanies_ID] = @tblCompanies_ID "
            sSQL &= "  , [RowID] = @RowID "
            sSQL &= "  , [InvoiceNumber] = @InvoiceNumber "
            sSQL &= "  , [InvoiceDate] = @InvoiceDate "
            sSQL &= "  , [InvoiceDateText] = @InvoiceDateText "
            sSQL &= "  , [Status] = @Status "
            sSQL &= "  , [InvoiceTotal] = @InvoiceTotal "
            sSQL &= "  , [Exported] = @Exported "
            sSQL &= " WHERE [ID]  =  " & lID & "  "

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            ' The values go through the same conversions as in the insert, so an updated row
            ' matches a freshly imported one column for column.
            cmdDB.Parameters.AddWithValue("@tblCompanies_ID", CLng(dr("tblCompanies_ID")))
            cmdDB.Parameters.AddWithValue("@RowID", MakeZeroIfNull(dr("RowID"), ""))
            cmdDB.Parameters.AddWithValue("@InvoiceNumber", dr("InvoiceNumber"))
            cmdDB.Parameters.AddWithValue("@InvoiceDate", Format(dr("InvoiceDate"), "yyyy-MM-dd"))
            cmdDB.Parameters.AddWithValue("@InvoiceDateText", dr("InvoiceDateText"))
            cmdDB.Parameters.AddWithValue("@Status", dr("Status"))
            cmdDB.Parameters.AddWithValue("@InvoiceTotal", MakeZeroIfNull(dr("InvoiceTotal"), ""))
            ' Re-importing an invoice clears its exported flag, so it counts as not exported
            ' again. Export_Date is left as it was.
            cmdDB.Parameters.AddWithValue("@Exported", 0)
            cmdDB.ExecuteNonQuery()
            ' True once the statement runs, whether or not a row had that ID.
            UpdateMySyvanixInvoice = True

            WriteToLog(msModuleName & "\UpdateMySyvanixInvoice Finished", False)
        Catch ex As Exception
            Debug.Print(ex.Message)
            UpdateMySyvanixInvoice = False
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Inserts a detail line when ExistingID is 0, otherwise rewrites that line.
    ''' </summary>
    Public Function SaveMySyvanixInvoiceDetails(ByVal InvoiceID As Long, ByVal sCategory As String, ByVal Amount As Double, Optional ByVal ExistingID As Long = 0) As Boolean
        SaveMySyvanixInvoiceDetails = False
        Dim cmdDB As New OleDb.OleDbCommand
        Try

            WriteToLog(msModuleName & "\SaveMySyvanixInvoiceDetails", False)

            Dim sSQL As String = ""
            ' ExistingID 0 inserts a new line; any other value rewrites the line with that key.
            If ExistingID = 0 Then
                sSQL &= " INSERT INTO tblSyvanixInvoicesDetails "
                sSQL &= "  ([tblSyvanixInvoices_ID], [Category], [Amount], [SortOrder] )"
                sSQL &= " VALUES (@tblSyvanixInvoices_ID, @Category, @Amount, @SortOrder ) "
            Else
                sSQL &= " UPDATE tblSyvanixInvoicesDetails SET "
                sSQL &= "    [tblSyvanixInvoices_ID] = @tblSyvanixInvoices_ID "
                sSQL &= "  , [Category] = @Category "
                sSQL &= "  , [Amount] = @Amount "
                sSQL &= "  , [SortOrder] = @SortOrder "
                sSQL &= " WHERE [ID]  =  " & ExistingID & "  "
            End If

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            ' InvoiceID is the header's key, as handed back through SaveMySyvanixInvoice's ID
            ' argument.
            cmdDB.Parameters.AddWithValue("@tblSyvanixInvoices_ID", InvoiceID)
            cmdDB.Parameters.AddWithValue("@Category", sCategory)
            cmdDB.Parameters.AddWithValue("@Amount", Amount)
            ' SortOrder comes from the category, which fixes the order in which GetMySyvanixInvoice
            ' returns detail lines.
            cmdDB.Parameters.AddWithValue("@SortOrder", SyvanixSortOrder(sCategory))
            cmdDB.ExecuteNonQuery()

            ' An update counts as success once the statement runs. An insert counts only when a
            ' new ID comes back.
            If ExistingID > 0 Then
                SaveMySyvanixInvoiceDetails = True
            Else
                ' The new line's key is tested but not handed back to the caller.
                SaveMySyvanixInvoiceDetails = GetIdFromCommand(cmdDB) > 0
            End If

            WriteToLog(msModuleName & "\SaveMySyvanixInvoiceDetails Finished", False)
        Catch ex As Exception
            Debug.Print(ex.Message)
            SaveMySyvanixInvoiceDetails = False
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Always inserts a new deposit. tblAccountingSummary_ID links it to its summary row, and the
    ''' new ID is written back into the structure.
    ''' </summary>
    Public Function SaveMyAccountingSummaryDeposit(ByRef MyStructure As AccountingSummaryDeposit_struc) As Boolean
        SaveMyAccountingSummaryDeposit = False

        Dim cmdDB As New OleDb.OleDbCommand

        Try

            WriteToLog(msModuleName & "\SaveMyAccountingSummaryDeposit", False)

            Dim sSQL As String = ""
            sSQL &= " INSERT INTO tblAccountingSummaryCashDeposits "
            sSQL &= "  ([tblAccountingSummary_ID], [SequenceNumber], [Cash], [ForeignCash], [Total], [BagLabelCode], [PreparedBy] )"
            sSQL &= " VALUES (@tblAccountingSummary_ID, @SequenceNumber, @Cash, @ForeignCash, @Total, @BagLabelCode, @PreparedBy ) "

            cmdDB = New OleDb.OleDbCommand(sSQL, db)

            ' The summary's key must already be set, since it is the only link between the deposit
            ' and its summary.
            cmdDB.Parameters.AddWithValue("@tblAccountingSummary_ID", MyStructure.tblAccountingSummary_ID)
            ' Stored exactly as the caller set it.
            cmdDB.Parameters.AddWithValue("@SequenceNumber", MyStructure.SequenceNumber)
            cmdDB.Parameters.AddWithValue("@Cash", MyStructure.Cash)
            cmdDB.Parameters.AddWithValue("@ForeignCash", MyStructure.ForeignCash)
            cmdDB.Parameters.AddWithValue("@Total", MyStructure.Total)
            cmdDB.Parameters.AddWithValue("@BagLabelCode", MyStructure.BagLabelCode)
            cmdDB.Parameters.AddWithValue("@PreparedBy", MyStructure.PreparedBy)
            cmdDB.ExecuteNonQuery()

            ' The new key is written back into the caller's structure, and success requires it to
            ' be above 0.
            MyStructure.ID = GetIdFromCommand(cmdDB)
            SaveMyAccountingSummaryDeposit = MyStructure.ID > 0

            WriteToLog(msModuleName & "\SaveMyAccountingSummaryDeposit Finished", False)
        Catch ex As Exception
            Debug.Print(ex.Message)
            SaveMyAccountingSummaryDeposit = False
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Always inserts a new donation. tblAccountingSummary_ID links it to its summary row, and the
    ''' new ID is written back into the structure.
    ''' </summary>
    Public Function SaveMyAccountingSummaryDonation(ByRef MyStructure As AccountingSummaryDonation_struc) As Boolean
        SaveMyAccountingSummaryDonation = False

        Dim cmdDB As New OleDb.OleDbCommand

        Try

            WriteToLog(msModuleName & "\SaveMyAccountingSummaryDonation", False)

            Dim sSQL As String = ""
            sSQL &= " INSERT INTO tblAccountingSummaryDonations "
            sSQL &= "  ([tblAccountingSummary_ID], [Description], [Cashier], [CashNumber], [Total] )"
            sSQL &= " VALUES (@tblAccountingSummary_ID, @Description, @Cashier, @CashNumber, @Total ) "

            cmdDB = New OleDb.OleDbCommand(sSQL, db)

            ' Links the donation to its summary; SaveMyAccountingSummary hands that key back
            ' through its ID argument.
            cmdDB.Parameters.AddWithValue("@tblAccountingSummary_ID", MyStructure.tblAccountingSummary_ID)
            cmdDB.Parameters.AddWithValue("@Description", MyStructure.Description)
            cmdDB.Parameters.AddWithValue("@Cashier", MyStructure.Cashier)
            cmdDB.Parameters.AddWithValue("@CashNumber", MyStructure.CashNumber)
            cmdDB.Parameters.AddWithValue("@Total", MyStructure.Total)
            cmdDB.ExecuteNonQuery()

            ' The new key is written back into the caller's structure, and success requires it to
            ' be above 0.
            MyStructure.ID = GetIdFromCommand(cmdDB)
            SaveMyAccountingSummaryDonation = MyStructure.ID > 0

            WriteToLog(msModuleName & "\SaveMyAccountingSummaryDonation Finished", False)
        Catch ex As Exception
            Debug.Print(ex.Message)
            SaveMyAccountingSummaryDonation = False
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Fetches the module entitlements (module ID, expiry, active) for this site, identified by
    ''' gsUniqueID.
    ''' </summary>
    Public Function GetEntitlements(ByRef dt As DataTable) As Boolean
        GetEntitlements = False

        Try

            'GET MY ENTITLEMENTS 
            Dim sSQL As String

            sSQL = ""
            ' This query runs on the remote service through RESTBigGet, not on the local OleDb
            ' database, which is why it uses backtick quoting.
            sSQL &= "SELECT `tblentitlements`.`tblmodules_id`, `tblentitlements`.`Expiry`, `tblentitlements`.`Active` "
            sSQL &= "FROM `garneren`.`tblentitlements` "
            sSQL &= "INNER JOIN `garneren`.`tblsites` ON (`tblentitlements`.`tblsites_id` = `tblsites`.`ID`) "
            ' Backslash is an escape character in MySQL string literals. It is doubled first, then
            ' apostrophes are doubled, before gsUniqueID goes inside the quotes.
            sSQL &= "WHERE (`tblsites`.`UniqueID` = '" & Replace(Replace(gsUniqueID, "\", "\\"), "'", "''") & "');  "

            ' RESTBigGet runs only when RESTCheck returns True; otherwise the result stays False.
            If RESTCheck(System.Net.SecurityProtocolType.SystemDefault, -2, -2) Then

                ' dt is ByRef, so the caller's variable now refers to the table RESTBigGet
                ' returned.
                dt = RESTBigGet(sSQL)

                ' The result is True only when at least one entitlement row comes back. When
                ' RESTCheck fails, dt is left as passed in.
                GetEntitlements = If(dt.Rows.Count > 0,
                                                        True,
                                                        False)

            End If

        Catch ex As Exception
            ' The error log records the failure, and the result stays False.
            WriteToErrorLog(msModuleName, "GetEntitlements", ex.Message, Erl)
        Finally

        End Try

    End Function
    ''' <summary>
    ''' Packs the first three columns of each row into one string, with ♥ between fields and ♦ after
    ''' every row, for StringToDataTable to read back. An empty table gives an empty string, and so
    ''' does an error, since the text is assigned only after the loop finishes.
    ''' </summary>
    Public Function DataTableToString(ByRef dt As DataTable) As String
        DataTableToString = ""

        Try

            Dim sMessage As String = ""

            For Each r As DataRow In dt.Rows
                ' Only the first three columns are written, so each row must have at least three.
                ' For example, the rows (4, A, True) and (9, B, False) give "4♥A♥True♦9♥B♥False♦".
                ' A value that itself contains ♥ or ♦ splits wrongly when read back.
                sMessage &= r.Item(0).ToString & "♥" & r.Item(1).ToString & "♥" & r.Item(2).ToString & "♦"
            Next

            ' Assigned only after every row is packed, so a failure part-way returns the empty
            ' string set at the start.
            DataTableToString = sMessage

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DataTableToString", ex.Message, Erl)
        End Try

    End Function
    ''' <summary>
    ''' Rebuilds a table from the text made by DataTableToString. An empty or malformed string gives
    ''' a table with no rows.
    ''' </summary>
    Public Function StringToDataTable(ByVal sString As String) As DataTable
        ' The table is created first, so even an error returns a table, never Nothing.
        StringToDataTable = New DataTable

        ' True until the columns have been created from the first row.
        Dim bNewOpen As Boolean = True
        Try

            ' Rows are separated by ♦ and fields by ♥. DataTableToString ends every row with ♦, so
            ' the split always leaves one empty piece at the end. For example, "4♥A♥True♦" splits
            ' into "4♥A♥True" and "", which gives one row.
            Dim aRows() As String = sString.Split("♦")
            For Each aRow In aRows
                ' Example: "9♥B♥False" splits into three fields, enough to fill a row.
                Dim aColumns() As String = aRow.Split("♥")
                ' Parsing stops at the first piece with fewer than two fields. This skips the
                ' trailing empty piece, and any rows after an empty piece are dropped too.
                If aColumns.Count > 1 Then
                Else
                    Exit For
                End If
                Dim dr As DataRow

                If bNewOpen Then
                    ' The column count comes from the first row only. Columns are named Column1,
                    ' Column2 and so on, and hold text.
                    For iColumn As Integer = 1 To aColumns.Count
                        StringToDataTable.Columns.Add("Column" & iColumn)
                    Next
                    bNewOpen = False
                End If

                dr = StringToDataTable.NewRow
                ' Only the first three fields of each row are stored, and each row needs at least
                ' three. A row with exactly two fields throws; the error is logged and the table
                ' keeps the rows added so far.
                dr(0) = aColumns(0)
                dr(1) = aColumns(1)
                dr(2) = aColumns(2)

                StringToDataTable.Rows.Add(dr)
            Next


        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DataTableToString", ex.Message, Erl)
        End Try

    End Function


    ''' <summary>
    ''' Returns the stored Code for a Row and sets MyID to that row's ID. With no row it returns an
    ''' empty string and MyID keeps its value.
    ''' </summary>
    Public Function GetMyMFA(ByVal MyROW As Integer, Optional ByRef MyID As Long = 0) As String
        GetMyMFA = ""

        Dim cmdDB As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader

        Try

            Dim sSQL As String = ""

            sSQL = sSQL & " SELECT * "
            sSQL = sSQL & " FROM tblMFA  "
            ' MyROW is an Integer, so it goes into the SQL as plain digits.
            sSQL = sSQL & " WHERE (((tblMFA.Row)=" & MyROW & ")) "

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            dr = cmdDB.ExecuteReader

            If dr.HasRows Then
                Do While dr.Read
                    ' The ID text converts to Long on assignment, and MyID is ByRef, so the caller
                    ' sees it.
                    MyID = dr("ID").ToString
                    ' With several rows for one Row, the last one read gives both the Code and the
                    ' ID.
                    GetMyMFA = dr("Code").ToString
                Loop 'While dr.Read
            End If 'If dr.HasRows Then

        Catch ex As Exception
            Debug.Print(ex.Message)
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
            dr = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Row acts as the key, so repeated saves for one Row update a single entry.
    ''' </summary>
    Public Function SaveMyMFA(ByVal MyRow As Integer, ByVal sCode As String) As Boolean
        SaveMyMFA = False

        Dim cmdDB As New OleDb.OleDbCommand
        Try

            Dim bAddNewRecord As Boolean = False
            Dim lID As Long = 0
            ' The lookup is done only to learn the existing ID. lID starts at 0, so 0 after the
            ' call means no row exists for this Row.
            GetMyMFA(MyRow, lID)


            ' lID still at 0 after the lookup means no row exists for this Row, so one is
            ' inserted.
            If lID = 0 Then
                bAddNewRecord = True
            Else
            End If

            Dim sSQL As String = ""
            If bAddNewRecord Then
                sSQL &= " INSERT INTO tblMFA "
                sSQL &= "  ([Row], [Code] )"
                sSQL &= " VALUES (@Row, @Code) "
            Else
                sSQL &= " UPDATE tblMFA SET "
                ' Row is written back with the same value it was found by, so only Code changes.
                sSQL &= " [Row] = @Row, [Code] = @Code "
                sSQL &= " WHERE [ID]  =  " & lID & "  "
            End If

            cmdDB = New OleDb.OleDbCommand(sSQL, db)
            cmdDB.Parameters.AddWithValue("@Row", MyRow)
            cmdDB.Parameters.AddWithValue("@Code", sCode)
            cmdDB.ExecuteNonQuery()

            If bAddNewRecord Then
                lID = GetIdFromCommand(cmdDB)
            End If
            ' After an update lID is the found row's key, above 0, so the result is True once the
            ' statement runs.
            If lID > 0 Then
                SaveMyMFA = True
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SaveMyCompany", ex.Message, Erl)
            SaveMyMFA = False
        Finally
            cmdDB.Dispose()
            cmdDB = Nothing
        End Try

    End Function


End Module
