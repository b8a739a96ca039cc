' Creates, upgrades and queries the application's Jet database files through one shared OleDb
' connection, with a second connection for the translation file. VerifyDatabase makes the file if
' it is missing. It then replays a fixed list of CREATE TABLE, ADD COLUMN, rename, index and
' foreign-key statements, and each helper catches its own failure, so a statement that already
' took effect fails quietly and the list can be rerun on every upgrade. VerifyApplicationVersion
' triggers that replay when the running version differs from the one stored in tblVersion. The
' other functions load rows into DataTables, delete rows, read identity values, and turn form or
' object values into SQL literal text or parameter values. Most helpers expect db to be open
' already; the table, index and relationship creators and the two DataTable loaders open it
' themselves.
Imports System.Data.OleDb

Public Module modDatabases
    ''' <summary>
    ''' Shared connection used by almost every function here. It starts closed; ConnectToDatabase
    ''' opens it on first need and nothing in this module closes it, so later commands reuse the
    ''' same open connection.
    ''' </summary>
    Public db As New OleDbConnection
    Private msModuleName As String = "modDatabases"
    ''' <summary>
    ''' Default file for ConnectToDatabase and CreateDatabase when they receive an empty path. It
    ''' sits in the application folder, so CreateDatabase can only make it there when that folder
    ''' accepts new files.
    ''' </summary>
    Public gsDatabasePath As String = My.Application.Info.DirectoryPath & "\data.db"
    ''' <summary>
    ''' Separate file that VerifyDatabase creates and opens on its own connection, so the
    ''' translation table never ends up in the main data file.
    ''' </summary>
    Public gsTransaltionDatabasePath As String = My.Application.Info.DirectoryPath & "\translation.db"

    ''' <summary>
    ''' Column types accepted by the DDL helpers. DataTypeName turns each one into its Jet SQL
    ''' keyword, and AUTONUMBER_e also carries PRIMARY KEY with it.
    ''' </summary>
    Public Enum AccessDataType_e
        AUTONUMBER_e
        BYTE_e
        CURRENCY_e
        DATETIME_e
        INTEGER_e
        LONG_e
        MEMO_e
        SINGLE_e
        TEXT_e
        YESNO_e
    End Enum

    Public Structure Track_struc
        Dim ID As Long
        Dim tblAlbums_ID As Long
        Dim Track_Position As String
        Dim Track_Title As String
        Dim Track_Duration As String
    End Structure


    ''' <summary>
    ''' Replays the whole schema on every call. Each CREATE or ALTER that already took effect raises
    ''' inside its helper and is caught there, so on an existing file only the missing tables,
    ''' columns, indexes and relationships get added. The result is True whenever the sequence
    ''' reaches the end, even if single statements failed, because each helper absorbs its own
    ''' error.
    ''' </summary>
    Public Function VerifyDatabase() As Boolean
        Dim bReturn As Boolean = False
        Dim MyTableName As String
        Try
            ' Has to run first: ConnectToDatabase returns False for a file that doesn't exist, so
            ' without this step no table could be created on a first run.
            CreateDatabase()

            MyTableName = "tblFieldSelector"
            ' CreateAccessTable also opens db. The AddColumnToTable calls after it never connect
            ' by themselves, and they depend on the connection it leaves open.
            CreateAccessTable(MyTableName)
            AddColumnToTable(MyTableName, "Field_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "English_Description", AccessDataType_e.TEXT_e, "(250)")
            AddColumnToTable(MyTableName, "French_Description", AccessDataType_e.TEXT_e, "(250)")
            AddColumnToTable(MyTableName, "Selected", AccessDataType_e.YESNO_e)

            ' Created before the tables that reference it, because each AddRelationshipToDatabase
            ' below needs tblCompanies and its ID primary key to exist already.
            MyTableName = "tblCompanies"
            CreateAccessTable(MyTableName)
            AddColumnToTable(MyTableName, "Company_Name", AccessDataType_e.TEXT_e)
            AddColumnToTable(MyTableName, "Reference_Number", AccessDataType_e.TEXT_e)
            AddColumnToTable(MyTableName, "Clearview_Name", AccessDataType_e.TEXT_e)
            AddColumnToTable(MyTableName, "Credit_Account", AccessDataType_e.TEXT_e)
            AddColumnToTable(MyTableName, "Gift_Card_Account", AccessDataType_e.TEXT_e)
            AddColumnToTable(MyTableName, "Path_Import", AccessDataType_e.TEXT_e)
            AddColumnToTable(MyTableName, "Path_Export", AccessDataType_e.TEXT_e)
            AddColumnToTable(MyTableName, "Unique_Number", AccessDataType_e.INTEGER_e)

            MyTableName = "tblAccountingSummary"
            CreateAccessTable(MyTableName)
            AddColumnToTable(MyTableName, "tblCompanies_ID", AccessDataType_e.LONG_e)
            ' The extra text is appended to the DDL exactly as written, so this column defaults to
            ' the insert time and rejects nulls.
            AddColumnToTable(MyTableName, "Import_Date", AccessDataType_e.DATETIME_e, "DEFAULT NOW() NOT NULL")
            AddColumnToTable(MyTableName, "Exported", AccessDataType_e.YESNO_e)
            AddColumnToTable(MyTableName, "Export_Date", AccessDataType_e.DATETIME_e)
            AddColumnToTable(MyTableName, "Entry_Date", AccessDataType_e.DATETIME_e)
            AddColumnToTable(MyTableName, "Sales_Net", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Sales_Product", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Sales_Non_Product", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "HST", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "GST", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "TVQ", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "CountedCash", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "ForeignCash", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Sales_Total", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Sales_Interac", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Flash", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Sales_Visa", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Sales_MasterCard", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Sales_Amex", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Sales_Visa_Mobile", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Sales_MasterCard_Mobile", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Sales_Amex_Mobile", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "JCB", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "GiftCertificate", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Sales_Gift_Card", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "OtherPayments", AccessDataType_e.CURRENCY_e)
            ' A column name that an earlier call in this list has already added makes ALTER TABLE
            ' raise inside AddColumnToTable, where the error is caught. The table therefore still
            ' ends up with a single column of that name.
            AddColumnToTable(MyTableName, "Sales_Visa_Mobile", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Sales_MasterCard_Mobile", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Sales_Amex_Mobile", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "McDelivery", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Uber", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "UberRefund", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "SkipTheDishes", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "OtherCreditSales", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Sales_Gift_Card_Other", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Deposit", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Donation", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "OverShort", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "TotalCreditSales", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "DoorDash", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "DoorDashCredit", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "McDonation", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "InteracMobile", AccessDataType_e.CURRENCY_e)

            AddIndexToTable(MyTableName, "tblCompanies_ID", False, "tblCompanies_ID_index")
            ' The index is unique over the pair, so each company can hold at most one summary row
            ' for any exact Entry_Date value. A GetIDOfEntry lookup therefore matches no more than
            ' one row.
            AddIndexToTable(MyTableName, "tblCompanies_ID,Entry_Date", True, "NoDupes_index")

            ' With both cascade flags set, summary rows are deleted along with their company and
            ' follow any change to that company's ID.
            AddRelationshipToDatabase("tblAccountingSummary", "tblCompanies", "CompaniesToAccount", "tblCompanies_ID", "ID", True, True)


            MyTableName = "tblChartOfAccount"
            CreateAccessTable(MyTableName)
            AddColumnToTable(MyTableName, "tblCompanies_ID", AccessDataType_e.LONG_e)
            AddColumnToTable(MyTableName, "Prefix", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "MultipleDailyCashDeposits", AccessDataType_e.YESNO_e)
            ' On a new file the old column is absent. The ADD succeeds, the UPDATE that copies
            ' from the old name fails and ends the call, and the new column is left behind empty.
            ' On an older file the values move to the new name and the old column is dropped.
            ' After that, a rerun fails at the ADD and changes nothing.
            RenameFieldInTable(MyTableName, "Deposit1Credit", "Deposit1_Credit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "Deposit1Debit", "Deposit1_Debit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "Deposit1Name", "Deposit1_Name", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "Deposit1Check", "Deposit1_Check", AccessDataType_e.YESNO_e)
            AddColumnToTable(MyTableName, "Deposit1_Name2", AccessDataType_e.TEXT_e, "(50)")

            AddColumnToTable(MyTableName, "Interac_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Interac_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Interac_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Interac_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "Visa_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Visa_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Visa_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Visa_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "MasterCard_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "MasterCard_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "MasterCard_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "MasterCard_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "Amex_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Amex_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Amex_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Amex_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "Visa_Credit_Mobile", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Visa_Debit_Mobile", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Visa_Name_Mobile", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Visa_Check_Mobile", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "MasterCard_Credit_Mobile", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "MasterCard_Debit_Mobile", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "MasterCard_Name_Mobile", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "MasterCard_Check_Mobile", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "Amex_Credit_Mobile", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Amex_Debit_Mobile", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Amex_Name_Mobile", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Amex_Check_Mobile", AccessDataType_e.YESNO_e)

            ' Same pattern, but the old and new names differ by more than an underscore: values in
            ' the other_* columns move into the cash_* columns, and the other_* columns are
            ' dropped.
            RenameFieldInTable(MyTableName, "other_credit", "cash_credit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "other_debit", "cash_debit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "other_name", "cash_name", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "other_check", "cash_check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "OverShort_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "OverShort_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "OverShort_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "OverShort_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "Other_Credit_Sales_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Other_Credit_Sales_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Other_Credit_Sales_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Other_Credit_Sales_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "Gift_Card_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Gift_Card_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Gift_Card_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Gift_Card_Check", AccessDataType_e.YESNO_e)
            RenameFieldInTable(MyTableName, "FoodItemsCredit", "FoodItems_Credit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "FoodItemsDebit", "FoodItems_Debit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "FoodItemsName", "FoodItems_Name", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "FoodItemsCheck", "FoodItems_Check", AccessDataType_e.YESNO_e)
            RenameFieldInTable(MyTableName, "PaperItemsCredit", "PaperItems_Credit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "PaperItemsDebit", "PaperItems_Debit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "PaperItemsName", "PaperItems_Name", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "PaperItemsCheck", "PaperItems_Check", AccessDataType_e.YESNO_e)
            RenameFieldInTable(MyTableName, "OperatingSuppliesCredit", "OperatingSupplies_Credit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "OperatingSuppliesDebit", "OperatingSupplies_Debit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "OperatingSuppliesName", "OperatingSupplies_Name", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "OperatingSuppliesCheck", "OperatingSupplies_Check", AccessDataType_e.YESNO_e)
            RenameFieldInTable(MyTableName, "NonProductCredit", "NonProduct_Credit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "NonProductDebit", "NonProduct_Debit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "NonProductName", "NonProduct_Name", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "NonProductCheck", "NonProduct_Check", AccessDataType_e.YESNO_e)
            RenameFieldInTable(MyTableName, "PremiumsCredit", "Premiums_Credit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "PremiumsDebit", "Premiums_Debit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "PremiumsName", "Premiums_Name", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "PremiumsCheck", "Premiums_Check", AccessDataType_e.YESNO_e)
            AddColumnToTable(MyTableName, "McDelivery_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "McDelivery_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "McDelivery_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "McDelivery_Check", AccessDataType_e.YESNO_e)
            RenameFieldInTable(MyTableName, "GSTCredit", "GST_Credit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "GSTDebit", "GST_Debit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "GSTName", "GST_Name", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "GSTCheck", "GST_Check", AccessDataType_e.YESNO_e)
            RenameFieldInTable(MyTableName, "PSTCredit", "PST_Credit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "PSTDebit", "PST_Debit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "PSTName", "PST_Name", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "PSTCheck", "PST_Check", AccessDataType_e.YESNO_e)
            RenameFieldInTable(MyTableName, "HSTDebit", "HST_Debit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "HSTCredit", "HST_Credit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "HSTName", "HST_Name", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "HSTCheck", "HST_Check", AccessDataType_e.YESNO_e)
            RenameFieldInTable(MyTableName, "Deposit2Credit", "Deposit2_Credit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "Deposit2Debit", "Deposit2_Debit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "Deposit3Credit", "Deposit3_Credit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "Deposit3Debit", "Deposit3_Debit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "Deposit4Credit", "Deposit4_Credit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "Deposit4Debit", "Deposit4_Debit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "Deposit5Credit", "Deposit5_Credit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "Deposit5Debit", "Deposit5_Debit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "Deposit6Credit", "Deposit6_Credit", AccessDataType_e.TEXT_e, "(50)")
            RenameFieldInTable(MyTableName, "Deposit6Debit", "Deposit6_Debit", AccessDataType_e.TEXT_e, "(50)")
            ' The index and relationship are created partway through the column list. A
            ' relationship needs only the key column, which already exists at this point, so the
            ' columns added after it are unaffected by the order.
            AddIndexToTable(MyTableName, "tblCompanies_ID", False, "tblCompanies_ID_index")
            AddRelationshipToDatabase(MyTableName, "tblCompanies", "CompaniesToChartOfAccount", "tblCompanies_ID", "ID", True, True)
            AddColumnToTable(MyTableName, "Uber_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Uber_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Uber_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Uber_Check", AccessDataType_e.YESNO_e)
            AddColumnToTable(MyTableName, "SkipTheDishes_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SkipTheDishes_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SkipTheDishes_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SkipTheDishes_Check", AccessDataType_e.YESNO_e)
            AddColumnToTable(MyTableName, "Other_Credit_Sales_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Other_Credit_Sales_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Other_Credit_Sales_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Other_Credit_Sales_Check", AccessDataType_e.YESNO_e)
            AddColumnToTable(MyTableName, "Donation_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Donation_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Donation_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Donation_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "McDonation_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "McDonation_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "McDonation_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "McDonation_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "SummaryProducts_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SummaryProducts_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SummaryProducts_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SummaryProducts_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "SummaryNonProducts_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SummaryNonProducts_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SummaryNonProducts_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SummaryNonProducts_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "SyvanixBank_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SyvanixBank_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SyvanixBank_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SyvanixBank_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "SyvanixGST_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SyvanixGST_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SyvanixGST_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SyvanixGST_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "SyvanixPST_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SyvanixPST_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SyvanixPST_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SyvanixPST_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "SyvanixHST_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SyvanixHST_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SyvanixHST_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "SyvanixHST_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "chkSales", AccessDataType_e.YESNO_e)
            AddColumnToTable(MyTableName, "chkGiftCardsOnly", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "DifferenceEnable", AccessDataType_e.YESNO_e)
            AddColumnToTable(MyTableName, "Difference_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Difference_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Difference_Name", AccessDataType_e.TEXT_e, "(50)")

            AddColumnToTable(MyTableName, "DoorDash_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "DoorDash_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "DoorDash_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "DoorDash_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "InteracMobile_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "InteracMobile_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "InteracMobile_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "InteracMobile_Check", AccessDataType_e.YESNO_e)

            AddColumnToTable(MyTableName, "OtherPayments_Credit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "OtherPayments_Debit", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "OtherPayments_Name", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "OtherPayments_Check", AccessDataType_e.YESNO_e)

            MyTableName = "tblSyvanixInvoices"
            CreateAccessTable(MyTableName)
            AddColumnToTable(MyTableName, "tblCompanies_ID", AccessDataType_e.LONG_e)
            AddColumnToTable(MyTableName, "RowID", AccessDataType_e.LONG_e)
            ' Filled with the insert time whenever an INSERT leaves it out, and it can never be
            ' null.
            AddColumnToTable(MyTableName, "ImportDate", AccessDataType_e.DATETIME_e, "DEFAULT NOW() NOT NULL")

            AddColumnToTable(MyTableName, "InvoiceNumber", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "InvoiceDate", AccessDataType_e.DATETIME_e)
            AddColumnToTable(MyTableName, "InvoiceDateText", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Status", AccessDataType_e.TEXT_e, "(125)")
            AddColumnToTable(MyTableName, "InvoiceTotal", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Exported", AccessDataType_e.YESNO_e)
            AddColumnToTable(MyTableName, "Export_Date", AccessDataType_e.DATETIME_e)

            AddColumnToTable(MyTableName, "GST", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "PST", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "HST", AccessDataType_e.CURRENCY_e)

            AddIndexToTable(MyTableName, "tblCompanies_ID", False, "tblCompanies_ID_index")
            ' Unique over company and InvoiceDate, so a second invoice for the same company with
            ' an identical InvoiceDate value is rejected by the database.
            AddIndexToTable(MyTableName, "tblCompanies_ID,InvoiceDate", True, "NoDupes_index")
            AddRelationshipToDatabase(MyTableName, "tblCompanies", "CompaniesToSyvanix", "tblCompanies_ID", "ID", True, True)

            MyTableName = "tblSyvanixInvoicesDetails"
            CreateAccessTable(MyTableName)
            ' Key that links each detail row to its parent invoice row through that row's ID.
            AddColumnToTable(MyTableName, "tblSyvanixInvoices_ID", AccessDataType_e.LONG_e)
            AddColumnToTable(MyTableName, "Category", AccessDataType_e.TEXT_e, "(125)")
            AddColumnToTable(MyTableName, "Amount", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "SortOrder", AccessDataType_e.INTEGER_e)

            AddIndexToTable(MyTableName, "tblSyvanixInvoices_ID", False, "tblSyvanixInvoices_ID_index")
            ' Deleting an invoice removes its detail rows, and deleting a company removes its
            ' invoices through CompaniesToSyvanix, so the deletion reaches the details as well.
            AddRelationshipToDatabase(MyTableName, "tblSyvanixInvoices", "Syvanix_To_Details", "tblSyvanixInvoices_ID", "ID", True, True)


            MyTableName = "tblAccountingSummaryCashDeposits"
            CreateAccessTable(MyTableName)
            AddColumnToTable(MyTableName, "tblAccountingSummary_ID", AccessDataType_e.LONG_e)
            AddColumnToTable(MyTableName, "SequenceNumber", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Cash", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "ForeignCash", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "Total", AccessDataType_e.CURRENCY_e)
            AddColumnToTable(MyTableName, "BagLabelCode", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "PreparedBy", AccessDataType_e.TEXT_e, "(75)")
            AddIndexToTable(MyTableName, "tblAccountingSummary_ID", False, "tblAccountingSummary_ID_index")
            ' Cash deposit rows are deleted with their summary row, and therefore also when the
            ' company that owns the summary is deleted.
            AddRelationshipToDatabase(MyTableName, "tblAccountingSummary", "SummaryToCashDeposits", "tblAccountingSummary_ID", "ID", True, True)

            MyTableName = "tblAccountingSummaryDonations"
            CreateAccessTable(MyTableName)
            AddColumnToTable(MyTableName, "tblAccountingSummary_ID", AccessDataType_e.LONG_e)
            AddColumnToTable(MyTableName, "Description", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Cashier", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "CashNumber", AccessDataType_e.TEXT_e, "(50)")
            AddColumnToTable(MyTableName, "Total", AccessDataType_e.CURRENCY_e)

            MyTableName = "tblMFA"
            CreateAccessTable(MyTableName)
            AddColumnToTable(MyTableName, "ID", AccessDataType_e.AUTONUMBER_e)
            AddColumnToTable(MyTableName, "Row", AccessDataType_e.INTEGER_e)
            AddColumnToTable(MyTableName, "Code", AccessDataType_e.TEXT_e, "(8)")

            MyTableName = "tblVersion"
            CreateAccessTable(MyTableName)
            AddColumnToTable(MyTableName, "MyVersion", AccessDataType_e.TEXT_e, "(50)")


            ' Works only on the file. The connection to it is opened by the ConnectToDatabase call
            ' just below, not by this call.
            CreateDatabase(gsTransaltionDatabasePath)
            MyTableName = "tblTranslation"


            ' ConnectToDatabase takes the connection ByRef, so if dbTransaltion is Nothing it
            ' receives the new connection object here. Every helper below is handed that
            ' connection explicitly; without the argument they would fall back to db and create
            ' the table in the main file.
            If ConnectToDatabase(dbTransaltion, gsTransaltionDatabasePath) Then
                CreateAccessTable(MyTableName, dbTransaltion)
                AddColumnToTable(MyTableName, "FormName", AccessDataType_e.TEXT_e, "(50)", dbTransaltion)
                AddColumnToTable(MyTableName, "ParentName", AccessDataType_e.TEXT_e, "(50)", dbTransaltion)
                AddColumnToTable(MyTableName, "ControlName", AccessDataType_e.TEXT_e, "(50)", dbTransaltion)
                AddColumnToTable(MyTableName, "English", AccessDataType_e.TEXT_e, "(255)", dbTransaltion)
                AddColumnToTable(MyTableName, "French", AccessDataType_e.TEXT_e, "(255)", dbTransaltion)
                ' The empty string is passed only so that the connection can be given as the next
                ' positional argument.
                AddColumnToTable(MyTableName, "InUse", AccessDataType_e.YESNO_e, "", dbTransaltion)
                ' One translation row for each form, parent and control combination; a repeated
                ' insert of the same three names is rejected.
                AddIndexToTable(MyTableName, "FormName,ParentName,ControlName", True, "NoDupes_index", dbTransaltion)
            End If
            ' Reached even when some schema statements failed, because the helpers above don't
            ' rethrow.
            bReturn = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "VerifyDatabase", ex.Message, Erl)
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Runs three separate statements on db with no transaction: add the new column, copy every
    ''' row's value across, then drop the old column. A failure stops at that step and keeps the
    ''' earlier steps, which lets VerifyDatabase use this both to rename and to create a column for
    ''' the first time. The function has no declared return type, so the Boolean reaches callers as
    ''' an Object.
    ''' </summary>
    Public Function RenameFieldInTable(ByVal TableName As String, ByVal OldFieldName As String, ByVal NewFieldName As String, ByVal MyDataType As AccessDataType_e, Optional ByVal sExtra As String = "")
        Dim bReturn As Boolean = False
        Try
            Using MyCommand = New OleDbCommand()
                MyCommand.Connection = db
                MyCommand.CommandText = "ALTER TABLE [" & TableName & "] ADD COLUMN " & NewFieldName & " " & DataTypeName(MyDataType) & " " & sExtra
                MyCommand.ExecuteNonQuery()
                ' With table T, old name A and new name B this becomes UPDATE [T] SET [T].[B] =
                ' [T].[A]. No WHERE clause, so every row is copied.
                MyCommand.CommandText = "UPDATE [" & TableName & "] SET [" & TableName & "].[" & NewFieldName & "] = [" & TableName & "].[" & OldFieldName & "]"
                MyCommand.ExecuteNonQuery()
                ' Dropping the old column comes after the copy. Done earlier, the data would be
                ' gone before it could be moved.
                MyCommand.CommandText = "ALTER TABLE [" & TableName & "] DROP COLUMN [" & OldFieldName & "]"
                MyCommand.ExecuteNonQuery()
                bReturn = True
            End Using
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' A value outside the listed cases returns an empty string. The ALTER TABLE statement that
    ''' receives it then has no type and fails inside its caller's Try.
    ''' </summary>
    Public Function DataTypeName(ByVal MyType As AccessDataType_e) As String
        Dim sReturn As String = ""
        Try
            Select Case MyType
                Case AccessDataType_e.AUTONUMBER_e
                    sReturn = "COUNTER PRIMARY KEY"
                Case AccessDataType_e.BYTE_e
                    sReturn = "BYTE"
                Case AccessDataType_e.CURRENCY_e
                    sReturn = "CURRENCY"
                Case AccessDataType_e.DATETIME_e
                    sReturn = "DATETIME"
                Case AccessDataType_e.INTEGER_e
                    sReturn = "INTEGER"
                Case AccessDataType_e.LONG_e
                    sReturn = "LONG"
                Case AccessDataType_e.MEMO_e
                    sReturn = "MEMO"
                Case AccessDataType_e.SINGLE_e
                    sReturn = "SINGLE"
                Case AccessDataType_e.TEXT_e
                    sReturn = "TEXT"
                Case AccessDataType_e.YESNO_e
                    sReturn = "YESNO"
            End Select
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DataTypeName", ex.Message, Erl)
        End Try
        Return sReturn
    End Function

    Public Function ReturnFullSQLFromCommand(ByVal MyCommand As OleDbCommand) As String
        Dim sReturn As String = ""
        Dim sSQL As String
        Dim sModification As String
        Try
            sSQL = MyCommand.CommandText
            sModification = ""
            For Each p As OleDbParameter In MyCommand.Parameters
                ' A missing value and a DBNull value (whose ToString is empty) both become a pair
                ' of single quotes before formatting.
                If p.Value Is Nothing Then
                    sModification = "''"
                Else
                    sModification = p.Value.ToString
                    ' The empty Then branch keeps the ToString text of a number unchanged. Only a
                    ' non-numeric empty text is replaced by the quote pair.
                    If IsNumeric(p.Value) Then
                    Else
                        If p.Value.ToString = "" Then
                            sModification = "''"
                        End If
                    End If
                End If
                ' Uses ObjectToDatabase with DoubleQuoteStrings set. For example, a value O'Neil
                ' becomes "O''Neil" and a value 5 stays 5. The quote pair from the empty case is
                ' itself doubled and wrapped, giving four single quotes inside double quotes.
                sSQL = sSQL.Replace(p.ParameterName, ObjectToDatabase(sModification, False, True))
            Next
            ' Collapses each pair of double quotes into one, which also affects any pairs already
            ' in the command text.
            sReturn = sSQL.Replace("""""", """")
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ReturnFullSQLFromCommand", ex.Message, Erl)
        End Try
        Return sReturn
    End Function

    ''' <summary>
    ''' Formats a value as SQL literal text. The checks run in this order: missing, numeric, empty,
    ''' date, and finally string quoting. Only the first check that matches applies, so a numeric
    ''' string is returned as the original object and never reaches the date or quoting branches.
    ''' </summary>
    Public Function ObjectToDatabase(ByVal oValue As Object, Optional ByVal AddSingleQuotesIfString As Boolean = False, Optional ByVal DoubleQuoteStrings As Boolean = False, Optional ByVal DoubleQuoteBlanks As Boolean = False) As Object
        Dim oReturn As Object = Nothing
        Try
            If oValue Is Nothing Then
                If DoubleQuoteBlanks Then
                    ' Concatenating four, four and four quote characters gives three double-quote
                    ' characters in a row, not an empty pair.
                    oReturn = """" & """" & """"
                Else
                    oReturn = ""
                End If
            Else
                If IsNumeric(oValue) Then
                    oReturn = oValue
                Else
                    If oValue.ToString = "" Then
                        If DoubleQuoteBlanks Then
                            oReturn = """" & """" & """"
                        Else
                            oReturn = ""
                        End If
                    Else
                        If IsDate(oValue) Then
                            ' The result is an unquoted yyyy-MM-dd HH:mm:ss text with no # or
                            ' quote delimiters, so the caller has to add whatever delimiter the
                            ' statement needs.
                            oReturn = Format(oValue, "yyyy-MM-dd HH:mm:ss")
                        Else
                            ' Single quoting takes precedence: when both flags are set, the value
                            ' gets single quotes and DoubleQuoteStrings is ignored. In every
                            ' string branch, embedded single quotes are doubled.
                            If AddSingleQuotesIfString Then
                                oReturn = "'" & oValue.ToString.Replace("'", "''") & "'"
                            Else
                                If DoubleQuoteStrings Then
                                    oReturn = """" & oValue.ToString.Replace("'", "''") & """"
                                Else
                                    oReturn = oValue.ToString.Replace("'", "''")
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "AddSingleQuotesIfString", ex.Message, Erl)
        End Try
        Return oReturn
    End Function

    ''' <summary>
    ''' Looks up a company by exact Company_Name and returns its Credit_Account text. The result is
    ''' empty when nothing matches or the query fails. It runs on db without connecting first, so
    ''' the connection must already be open.
    ''' </summary>
    Public Function AccountNumberFromName(ByVal sName As String) As String
        Dim sReturn As String = ""
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Try
            Dim MyCommand As String = ""
            'the ACCESS STATEMENT SELECTS THE DATA TO DISPLAY

            MyCommand = MyCommand & " SELECT tblCompanies.*  "
            MyCommand = MyCommand & " FROM tblCompanies  "

            ' The name is placed inside a single-quoted literal with its single quotes doubled, so
            ' a name containing an apostrophe still produces valid SQL.
            MyCommand = MyCommand & " WHERE (((tblCompanies.Company_Name)='" & sName.Replace("'", "''") & "' )) "


            cmd = New OleDbCommand(MyCommand, db)
            dr = cmd.ExecuteReader()

            If dr.HasRows Then
                ' Each row read overwrites the result, so when several companies share a name the
                ' last row the reader returns wins.
                While dr.Read
                    sReturn = dr("Credit_Account").ToString
                End While
            End If
        Catch ex As Exception
            Debug.Print(ex.Message)
        Finally
            'CLOSE CONNECTION TO DATABASE AND an OBJECT MEMORY CLEAN UP
            If dr IsNot Nothing Then dr.Close()
            cmd.Dispose()
            cmd = Nothing
            dr = Nothing

        End Try
        Return sReturn
    End Function

    ''' <summary>
    ''' Turns a form string into a parameter value. Text that is blank after trimming, or exactly
    ''' NULL in upper case, becomes DBNull; anything else is returned untrimmed. A Nothing argument
    ''' makes Trim throw, and the catch leaves the initial DBNull as the result.
    ''' </summary>
    Public Function StringToDB(ByVal sString As String) As Object
        Dim oReturn As Object = DBNull.Value
        Try
            If sString.Trim = "" Or sString.Trim = "NULL" Then
                oReturn = DBNull.Value
            Else
                oReturn = sString
            End If
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try


        Return oReturn
    End Function

    ''' <summary>
    ''' Anything IsDate accepts is converted with CDate; everything else, including Nothing and
    ''' empty text, becomes DBNull, ready to be used as a command parameter value.
    ''' </summary>
    Public Function DateToDB(ByVal oDate As Object) As Object
        Dim oReturn As Object = DBNull.Value
        Try
            If IsDate(oDate) Then
                oReturn = CDate(oDate)
            Else
                oReturn = DBNull.Value
            End If
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try


        Return oReturn
    End Function

    ''' <summary>
    ''' Opens the given connection on a Jet 4.0 provider, using the main data file when no path is
    ''' given. MyDB is ByRef, so a caller's Nothing variable receives the new connection.
    ''' </summary>
    Public Function ConnectToDatabase(ByRef MyDB As OleDbConnection, Optional ByVal MyDatabasePath As String = "") As Boolean
        Dim bReturn As Boolean = False
        Try
            If MyDB Is Nothing Then
                MyDB = New OleDbConnection()
            End If

            ' An already open connection returns True straight away, even when a different path
            ' was requested, so the same connection object can't be moved to another file without
            ' closing it first.
            If MyDB.State = ConnectionState.Open Then
                Return True
            End If

            If MyDatabasePath = "" Then
                MyDatabasePath = gsDatabasePath
            End If
            ' A missing file returns False without logging anything. CreateDatabase has to run
            ' before this on a first start.
            If System.IO.File.Exists(MyDatabasePath) Then
                MyDB.ConnectionString = "PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=" & MyDatabasePath
                MyDB.Open()
                bReturn = True
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ConnectToDatabase", ex.Message, Erl)
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Produces SQL literal text from a form value: blank input gives the bare word NULL, and any
    ''' other input is trimmed, has its single quotes doubled, and is wrapped in single quotes by
    ''' default. For example, ' O'Hara ' gives 'O''Hara'. A Nothing argument throws on ToString, and
    ''' the function then returns DBNull after logging.
    ''' </summary>
    Public Function FormToDatabase(ByVal oValueToPass As Object, Optional ByVal bEncloseInSingleQuotes As Boolean = True) As Object
        Dim oReturn As Object = DBNull.Value
        Try
            If oValueToPass.ToString.Trim = "" Then
                oReturn = "NULL"
            Else
                oReturn = oValueToPass.ToString.Replace("'", "''").Trim()
            End If

            ' Because this compares the escaped value, input that is literally NULL is also left
            ' unquoted and ends up as a SQL null rather than the text.
            If oReturn = "NULL" Then
                'don't do anything.
            Else
                If bEncloseInSingleQuotes Then
                    oReturn = "'" & oReturn & "'"
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "FormToDatabase", ex.Message, Erl)
        End Try
        Return oReturn
    End Function

    ''' <summary>
    ''' ID is spliced in unquoted, so it works for numeric keys as given. A text key has to arrive
    ''' already quoted. The result is True even when no row matched. Deleting from tblCompanies,
    ''' tblAccountingSummary or tblSyvanixInvoices also removes the child rows through the cascade
    ''' relationships.
    ''' </summary>
    Public Function DeleteMyRow(ByVal sTableName As String, ByVal ID As String, Optional ByVal IdFieldName As String = "ID") As Boolean
        Dim myCommand As New OleDbCommand
        Dim bReturn As Boolean = False
        Try
            Dim sSQL As String = ""

            sSQL = sSQL & " Delete * From " & sTableName & "  "

            ' Table name, field name and key are placed as given. With tblCompanies and 7 the
            ' statement reads Delete * From tblCompanies WHERE ID = 7, run on db, which has to be
            ' open already.
            sSQL = sSQL & " WHERE " & IdFieldName & " = " & ID & "  "
            myCommand = New OleDbCommand(sSQL, db)
            myCommand.ExecuteNonQuery()

            bReturn = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DeleteMyRow", ex.Message, Erl)
        Finally
            'CLOSE CONNECTION TO DATABASE AND an OBJECT MEMORY CLEAN UP
            myCommand.Dispose()
            myCommand = Nothing

        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Builds the same kind of DELETE as DeleteMyRow but hands the text to
    ''' modREST.RESTUpdateFromQuery instead of running it on db. The key always goes against the ID
    ''' column.
    ''' </summary>
    Public Function DeleteMyRowViewWebService(ByVal sTableName As String, ByVal ID As String) As Boolean
        Dim bReturn As Boolean = False
        Try
            Dim MyCommand As String = ""

            MyCommand = MyCommand & " Delete From " & sTableName & "  "

            MyCommand = MyCommand & " WHERE ID = " & ID & "  "
            Dim MySQLReturn As String = ""

            MySQLReturn = modREST.RESTUpdateFromQuery(MyCommand)
            ' The returned text is converted with CDbl, and the result is True only when it equals
            ' 1. Text that CDbl can't convert raises, is logged, and leaves False.
            bReturn = CDbl(MySQLReturn) = 1

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DeleteMyRowViewWebService", ex.Message, Erl)
        Finally
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Returns the ID of the summary row for a company and an exact Entry_Date, or 0 when there is
    ''' no such row or the query fails. The date is compared down to the second, so a date carrying
    ''' a time won't match a row stored at midnight.
    ''' </summary>
    Public Function GetIDOfEntry(ByVal CompanyID As Long, ByVal dDate As Date) As Long
        Dim lReturn As Long = 0
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Try
            Dim MyCommand As String = ""
            'the ACCESS STATEMENT SELECTS THE DATA TO DISPLAY

            MyCommand = MyCommand & " SELECT * "
            MyCommand = MyCommand & " FROM tblAccountingSummary  "

            ' Jet date literals go between # signs. The yyyy-MM-dd HH:mm:ss format keeps the
            ' literal independent of regional date settings.
            MyCommand = MyCommand & " WHERE (((tblAccountingSummary.tblCompanies_ID) = " & CompanyID & ") AND ((tblAccountingSummary.Entry_Date) = #" & Format(dDate, "yyyy-MM-dd HH:mm:ss") & "#)) "


            cmd = New OleDbCommand(MyCommand, db)
            dr = cmd.ExecuteReader()
            If dr.HasRows Then
                While dr.Read

                    ' The unique index on company and Entry_Date allows at most one match, so this
                    ' loop runs no more than once.
                    lReturn = MakeZeroIfNull(dr("ID").ToString, "")
                End While

            End If
        Catch ex As Exception
            Debug.Print(ex.Message)
        Finally
            'CLOSE CONNECTION TO DATABASE AND an OBJECT MEMORY CLEAN UP
            If dr IsNot Nothing Then dr.Close()
            cmd.Dispose()
            cmd = Nothing
            dr = Nothing

        End Try
        Return lReturn
    End Function

    ''' <summary>
    ''' Runs the schema upgrade whenever the version stored in tblVersion differs from the running
    ''' assembly's version. On a new or unreadable file, GetApplicationVersion returns empty text,
    ''' so this branch also builds the schema on first start.
    ''' </summary>
    Public Function VerifyApplicationVersion() As Boolean
        Dim bReturn As Boolean = False
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Try

            If My.Application.Info.Version.ToString = GetApplicationVersion Then
                bReturn = True
            Else
                'VERIFY AND UPDATE TABLE DATA
                VerifyDatabase()

                If RecordMyApplicationVersion() Then
                    ' The recursive call reads the stored version again and returns True once it
                    ' matches. It is reached only when recording the version reported success.
                    bReturn = VerifyApplicationVersion()
                End If
            End If




        Catch ex As Exception
            WriteToErrorLog(msModuleName, "VerifyApplicationVersion", ex.Message, Erl)
        Finally
            'CLOSE CONNECTION TO DATABASE AND an OBJECT MEMORY CLEAN UP
            cmd.Dispose()
            cmd = Nothing
            dr = Nothing

        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Reads every row of tblVersion. The last row the reader returns supplies both the version
    ''' text and, through the ByRef argument, its ID. Empty text means there is no row, or the query
    ''' failed (for example, before tblVersion exists), and the error is logged.
    ''' </summary>
    Public Function GetApplicationVersion(Optional ByRef ID As Long = 0) As String
        Dim sReturn As String = ""
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Try
            Dim MyCommand As String = ""

            MyCommand = MyCommand & " SELECT * "
            MyCommand = MyCommand & " FROM tblVersion  "
            cmd = New OleDbCommand(MyCommand, db)
            dr = cmd.ExecuteReader()

            If dr.HasRows Then

                While dr.Read
                    ID = MakeZeroIfNull(dr("ID").ToString, "")
                    sReturn = MakeBlankIfNull(dr("MyVersion").ToString, "")
                End While

            End If


        Catch ex As Exception
            WriteToErrorLog(msModuleName, "GetApplicationVersion", ex.Message, Erl)
        Finally
            'CLOSE CONNECTION TO DATABASE AND an OBJECT MEMORY CLEAN UP
            If dr IsNot Nothing Then dr.Close()
            cmd.Dispose()
            cmd = Nothing
            dr = Nothing

        End Try

        Return sReturn
    End Function

    ''' <summary>
    ''' Stores the running version: inserts a row when GetApplicationVersion finds none, otherwise
    ''' updates the row whose ID it reported. Returns True only when a positive row ID is known
    ''' afterwards.
    ''' </summary>
    Public Function RecordMyApplicationVersion() As Boolean
        Dim bReturn As Boolean = False
        Dim cmd As New OleDbCommand
        Try

            Dim lID As Long = 0
            ' A stored row whose MyVersion is blank also counts as no record here, so in that case
            ' a row is inserted rather than updated.
            Dim MyNewRecord As Boolean = (GetApplicationVersion(lID) = "")

            Dim MyCommand As String = ""
            If MyNewRecord Then
                'THE ACCESS STATEMENT ADDS A NEW RECORD
                MyCommand = MyCommand & " INSERT INTO tblVersion "
                MyCommand = MyCommand & "  ([MyVersion] )"
                MyCommand = MyCommand & " VALUES (@MyVersion) "
            Else
                'THE ACCESS STATEMENT EDITS AN EXISTING RECORD
                MyCommand = MyCommand & " UPDATE tblVersion SET "
                MyCommand = MyCommand & " [MyVersion] = @MyVersion "

                MyCommand = MyCommand & " WHERE [ID]  =  " & lID & "  "
            End If


            cmd = New OleDbCommand(MyCommand, db)
            ' OleDb binds parameters by position, not by name. With a single parameter, position
            ' and name always line up.
            cmd.Parameters.AddWithValue("@MyVersion", My.Application.Info.Version.ToString)

            cmd.ExecuteNonQuery()
            If MyNewRecord Then
                ' Has to run on the same command and connection right after the insert, because
                ' @@Identity returns the last identity value generated on that connection.
                lID = GetIdFromCommand(cmd)
            End If

            If lID > 0 Then
                bReturn = True
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SaveMyCompany", ex.Message, Erl)

            bReturn = False
        Finally
            'CLOSE CONNECTION TO DATABASE AND an OBJECT MEMORY CLEAN UP
            cmd.Dispose()
            cmd = Nothing
        End Try
        Return bReturn
    End Function


    Public Function GetIdFromCommand(ByRef MyCommand) As Long
        Dim sReturn As String = 0
        Try
            MyCommand.CommandText = "Select @@Identity"
            ' MakeZeroIfNull's result is stored in a String that was initialised with 0, so a
            ' failed scalar call leaves the text 0.
            sReturn = MakeZeroIfNull(MyCommand.ExecuteScalar, "")
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
        ' The conversion sits outside the Try, so text that CLng can't read raises to the caller
        ' instead of returning 0.
        Return CLng(sReturn)
    End Function

    ''' <summary>
    ''' Fills the caller's table with every company, or only the company with the given ID when ID
    ''' is above 0. Returns False without touching dt when the database can't be opened.
    ''' </summary>
    Public Function CompaniesToDataTable(ByRef dt As DataTable, Optional ByVal ID As Long = 0) As Boolean
        Dim bReturn As Boolean = False
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Try
            WriteToLog("Fetching Companies", True)
            If ConnectToDatabase(db) Then
                ' Only the rows are cleared, so existing columns are kept and Fill adds rows into
                ' that same schema instead of building a new one.
                dt.Rows.Clear()
                Dim MyCommand As String = ""
                MyCommand = MyCommand & " SELECT tblCompanies.*  "
                MyCommand = MyCommand & " FROM tblCompanies  "
                If ID > 0 Then
                    MyCommand = MyCommand & " WHERE ID = " & ID

                End If

                cmd = New OleDbCommand(MyCommand, db)
                Using da = New OleDbDataAdapter(cmd)
                    da.Fill(dt)
                End Using
                bReturn = True
            End If

        Catch ex As Exception
            Debug.Print(ex.Message)
        Finally
            'CLOSE CONNECTION TO DATABASE AND an OBJECT MEMORY CLEAN UP
            cmd.Dispose()
            cmd = Nothing
            dr = Nothing
            WriteToLog("Finished Fetching Companies", True)
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Generic loader for any table that has an ID column. Unlike CompaniesToDataTable, the
    ''' sentinel here is -1: an ID of 0 is still applied as a filter and usually returns no rows,
    ''' while any negative value loads the whole table.
    ''' </summary>
    Public Function EntriesToDataTable(ByRef dt As DataTable, ByVal sTableName As String, Optional ByVal ID As Long = -1) As Boolean
        Dim bReturn As Boolean = False
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Try
            WriteToLog(msModuleName & "\EntriesToDataTable", True)
            If ConnectToDatabase(db) Then
                WriteToLog("Connected to Database", False)
                dt.Rows.Clear()
                Dim MyCommand As String = ""

                ' The table name is inserted bare. Names with spaces or reserved words need
                ' brackets from the caller.
                MyCommand = MyCommand & " SELECT " & sTableName & ".*  "
                MyCommand = MyCommand & " FROM " & sTableName & "  "
                If Not ID < 0 Then
                    MyCommand = MyCommand & " WHERE ID = " & ID
                End If

                WriteToLog("Opening Database", False)
                cmd = New OleDbCommand(MyCommand, db)
                WriteToLog("Writing to DataTable", False)
                Using da = New OleDbDataAdapter(cmd)
                    da.Fill(dt)
                End Using
                WriteToLog("Writing to DataTable Completed", False)
                bReturn = True
                WriteToLog(msModuleName & "\EntriesToDataTable Finished", True)
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "EntriesToDataTable", ex.Message, Erl)
        Finally
            'CLOSE CONNECTION TO DATABASE AND an OBJECT MEMORY CLEAN UP
            cmd.Dispose()
            cmd = Nothing
            dr = Nothing

        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Creates a table that contains only an ID COUNTER PRIMARY KEY column. The remaining columns
    ''' come from AddColumnToTable. If the table already exists, the CREATE raises, the error is
    ''' printed to debug output, and the result is False. Either way the connection has been opened.
    ''' </summary>
    Public Function CreateAccessTable(ByVal sTableName As String, Optional ByVal MyDatabase As OleDbConnection = Nothing) As Boolean
        Dim bReturn As Boolean = False
        Try
            If MyDatabase Is Nothing Then
                MyDatabase = db
            End If
            ' The local copy of the connection is passed ByRef, so it is opened in place. When db
            ' is the default, this is what opens the shared connection for the later helpers.
            If ConnectToDatabase(MyDatabase) Then

                Using MyCommand = New OleDbCommand()
                    MyCommand.Connection = MyDatabase
                    Dim sCommand As String = ""
                    sCommand = sCommand & " CREATE TABLE " & sTableName & " "
                    sCommand = sCommand & " ( "
                    sCommand = sCommand & " ID COUNTER PRIMARY KEY "
                    sCommand = sCommand & " ) "
                    MyCommand.CommandText = sCommand
                    MyCommand.ExecuteNonQuery()
                    bReturn = True
                End Using
            End If
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Adds one column by DDL on the given connection, or on db by default, without connecting
    ''' first. A column that already exists, or a closed connection, makes the statement raise; the
    ''' error is printed to debug output and the result is False.
    ''' </summary>
    Public Function AddColumnToTable(ByVal sTable As String, ByVal sFieldName As String, ByVal DataType As AccessDataType_e, Optional ByVal sExtra As String = "", Optional ByVal MyDatabase As OleDbConnection = Nothing) As Boolean
        Dim bReturn As Boolean = False
        Try
            If MyDatabase Is Nothing Then
                MyDatabase = db
            End If

            Using MyCommand = New OleDbCommand()
                MyCommand.Connection = MyDatabase
                Dim sCommand As String = ""
                ' For example, table tblX, field Name, TEXT_e and (50) give ALTER TABLE tblX ADD
                ' COLUMN Name TEXT (50); sExtra is attached verbatim after the type keyword.
                sCommand = sCommand & " ALTER TABLE " & sTable & " ADD COLUMN " & sFieldName & " " & DataTypeName(DataType) & " " & sExtra
                MyCommand.CommandText = sCommand
                MyCommand.ExecuteNonQuery()
                bReturn = True
            End Using

        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Adds a named foreign key from ForeignTable to ReferenceTable, always on the shared db
    ''' connection, which it opens if needed. A constraint name that already exists makes the
    ''' statement raise; the error goes only to debug output, so reruns are quiet.
    ''' </summary>
    Public Function AddRelationshipToDatabase(ByVal ForeignTable As String, ByVal ReferenceTable As String, ByVal sRelationshipName As String, ByVal ForeignKeyField As String, ByVal ReferenceField As String, Optional ByVal CascadeDelete As Boolean = False, Optional ByVal CascadeUpdate As Boolean = False, Optional ByVal MyDatabase As OleDbConnection = Nothing) As Boolean
        Dim bReturn As Boolean = False
        Try
            If ConnectToDatabase(db) Then

                Using MyCommand = New OleDbCommand()
                    MyCommand.Connection = db
                    Dim sCommand As String = ""
                    sCommand = sCommand & " ALTER TABLE " & ForeignTable & " "
                    sCommand = sCommand & " ADD CONSTRAINT " & sRelationshipName & " "
                    ' For the summary relationship this produces ALTER TABLE tblAccountingSummary
                    ' ADD CONSTRAINT CompaniesToAccount FOREIGN KEY (tblCompanies_ID) REFERENCES
                    ' tblCompanies (ID), followed by the cascade clauses that are enabled.
                    sCommand = sCommand & " FOREIGN KEY (" & ForeignKeyField & ") REFERENCES " & ReferenceTable & " (" & ReferenceField & ") "
                    If CascadeDelete Then
                        sCommand = sCommand & " ON DELETE CASCADE "
                    End If
                    If CascadeUpdate Then
                        sCommand = sCommand & " ON UPDATE CASCADE "
                    End If
                    sCommand = sCommand & ";"


                    MyCommand.CommandText = sCommand

                    MyCommand.ExecuteNonQuery()

                    bReturn = True

                End Using
            End If

        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
        Return bReturn
    End Function



    ''' <summary>
    ''' Creates an index on the given connection, opening it if needed. Unlike the column and table
    ''' helpers, a failure, including an index that already exists on a rerun, goes to
    ''' WriteToErrorLog.
    ''' </summary>
    Private Function AddIndexToTable(ByVal sTable As String, ByVal sFieldName As String, ByVal bUnique As Boolean, ByVal sIndexName As String, Optional ByVal MyDatabase As OleDbConnection = Nothing) As Boolean
        Dim bReturn As Boolean = False
        Try
            If MyDatabase Is Nothing Then
                MyDatabase = db
            End If

            If ConnectToDatabase(MyDatabase) Then
                Using MyCommand = New OleDbCommand()
                    MyCommand.Connection = MyDatabase
                    Dim sCommand As String = ""
                    ' sFieldName may list several columns separated by commas. For example,
                    ' tblCompanies_ID,Entry_Date with bUnique set gives CREATE UNIQUE INDEX
                    ' NoDupes_index ON tblAccountingSummary (tblCompanies_ID,Entry_Date).
                    sCommand = sCommand & " CREATE " & IIf(bUnique, "UNIQUE", "") & " INDEX " & sIndexName & " ON " & sTable & " (" & sFieldName & ") "
                    sCommand = sCommand & "  "
                    MyCommand.CommandText = sCommand
                    MyCommand.ExecuteNonQuery()
                    bReturn = True
                End Using
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "AddIndexToTable", ex.Message, Erl)
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Creates an empty Jet database file through ADOX when the file isn't there; an existing file
    ''' is left as it is, and the result is True. It does not open any connection.
    ''' </summary>
    Public Function CreateDatabase(Optional ByVal MyDatabasePath As String = "") As Boolean
        Dim bReturn As Boolean = False
        Try
            If MyDatabasePath = "" Then
                MyDatabasePath = gsDatabasePath
            End If
            If System.IO.File.Exists(MyDatabasePath) Then
                bReturn = True
            Else
                Dim cat As New ADOX.Catalog()
                ' The connection string uses the same Jet 4.0 provider that ConnectToDatabase
                ' opens with. Creation fails, and is logged, if the target folder doesn't exist.
                cat.Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MyDatabasePath & ";Jet OLEDB:Engine Type=5")
                cat = Nothing
                bReturn = True
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "CreateDatabase", ex.Message, Erl)
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Inserts a fixed set of rows into tblFieldSelector each time it is called. Nothing checks for
    ''' existing rows and the table has no unique index, so calling it twice adds duplicates. Each
    ''' insert catches its own error, so one failed row doesn't stop the others.
    ''' </summary>
    Public Function PopulatetblFieldSelector() As Boolean
        Dim bReturn As Boolean = False
        Try
            AddTotblFieldSelector("Entry_Date", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("Sales_Total", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("Sales_Interac", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("Sales_Visa", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("Sales_Visa_Mobile", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("Sales_MasterCard", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("Sales_MasterCard_Mobile", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("Sales_Amex", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("Sales_Amex_Mobile", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("Sales_Gift_Card", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("Sales_Gift_Card_Other", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("HST", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("GST", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("TVQ", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("Sales_Net", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("Sales_Product", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("Sales_Non_Product", "AAAAA", "AAAAA", True)

            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            AddTotblFieldSelector("AAAAAA", "AAAAA", "AAAAA", True)
            bReturn = True

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "PopulatetblFieldSelector", ex.Message, Erl)
        End Try
        Return bReturn
    End Function

    Public Function AddTotblFieldSelector(ByVal Field_Name As String, ByVal English_Description As String, ByVal French_Description As String, ByVal Selected As Boolean) As Boolean
        Dim bReturn As Boolean = False
        Dim MyCommand = New OleDbCommand()

        Try

            Dim sCommand As String = ""
            sCommand += " INSERT INTO tblFieldSelector "
            sCommand += "  ([Field_Name], [English_Description], [French_Description], [Selected] )"
            sCommand += " VALUES (@Field_Name, @English_Description, @French_Description, @Selected) "

            MyCommand = New OleDbCommand(sCommand, db)

            ' OleDb matches parameters by position, so these calls must follow the same order as
            ' the VALUES list above.
            MyCommand.Parameters.AddWithValue("@Field_Name", Field_Name)
            MyCommand.Parameters.AddWithValue("@English_Description", English_Description)
            MyCommand.Parameters.AddWithValue("@French_Description", French_Description)
            MyCommand.Parameters.AddWithValue("@Selected", Selected)

            MyCommand.ExecuteNonQuery()
            ' Reuses the insert command on the same connection, so @@Identity returns the ID of
            ' the row just inserted.
            Dim lID As Long = GetIdFromCommand(MyCommand)

            If lID > 0 Then
                bReturn = True
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "AddTotblFieldSelector", ex.Message, Erl)

            bReturn = False
        Finally
            'CLOSE CONNECTION TO DATABASE AND an OBJECT MEMORY CLEAN UP
            MyCommand.Dispose()
            MyCommand = Nothing
        End Try

        Return bReturn
    End Function


End Module
