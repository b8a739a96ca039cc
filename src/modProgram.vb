' Keeps the application's shared state in public module fields and provides the helpers that read
' and write it. LoadProgramSettings fills those fields from the INI file, or from per-user
' settings for the ClearView credentials, and SaveProgramSettings writes them back, so other code
' reads the globals only after loading. The company table from CompaniesToDataTable links the tab
' helpers. AddMyRestaurantTabs builds one grid per company, and DataGridViewFromAccountNumber
' finds that grid again through AcombaCompanyInfo and FieldNameFromColumn. GenerateAcombaFile
' turns a four-column table into a fixed-width text export. Most routines catch their own
' exceptions, log them with WriteToErrorLog and return a default value.
Imports System.IO

Public Module modProgram
    ''' <summary>
    ''' Passed as the first argument to WriteToErrorLog so each logged error names this module.
    ''' </summary>
    Private msModuleName As String = "modProgram"
    ''' <summary>
    ''' Both XML paths are resolved once, at module load, relative to the executable's folder rather
    ''' than the current directory.
    ''' </summary>
    Public gsAcombaAccountsXmlPath As String = My.Application.Info.DirectoryPath & "\Data\AcombaAccounts.xml"
    Public gsAcombaGLFileNameXmlPath As String = My.Application.Info.DirectoryPath & "\Data\AcombaGLFileNames.xml"
    Public goMyConfiguration As Configuration_struc
    Public gsClearViewSUserName As String
    Public gsClearViewSPassword As String
    Public gsClearViewURL As String
    Public gsClearViewSupName As String
    Public gbClearViewMultiUser As Boolean
    ''' <summary>
    ''' LogOpenOnTheServer does nothing while this stays empty.
    ''' </summary>
    Public gsUniqueID As String = ""
    Public gsSiteName As String = ""
    Public gsLastVersion As String = ""
    ''' <summary>
    ''' SaveProgramSettings writes the running assembly version to the INI under gsThisVersion.
    ''' </summary>
    Public gsThisVersion As String = My.Application.Info.Version.ToString
    Public gdTolerence As Double = 0
    Public gbExportInASCII As Boolean = False
    Public giSecondsToWaitForWebPage As Int32 = 10
    Public gbrbDeductDonationsFromGiftCardOther As Boolean = True
    Public gbOverwriteExistingRows As Boolean = False
    Public gbEnableDebugLog As Boolean = False
    ''' <summary>
    ''' Target of WriteToLog, which writes here only when gbEnableDebugLog is True.
    ''' </summary>
    Public gsLogFile As String = My.Application.Info.DirectoryPath & "\Log.txt"
    Public Enum Modules_e
        AccountSummary = 1
        SyvanixInvoice = 2
    End Enum

    ''' <summary>
    ''' Maps the enum to its display text. A value outside the two cases returns an empty string.
    ''' </summary>
    Public Function ReturnModuleName(ByVal MyModule As Modules_e) As String
        Dim zzRet As String = ""
        Try
            Select Case MyModule
                Case Modules_e.AccountSummary
                    zzRet = "Account Summary"
                Case Modules_e.SyvanixInvoice
                    zzRet = "Syvanix Invoice"
            End Select
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ReturnModuleName", ex.Message, Erl)
        End Try

        Return zzRet
    End Function
    Public Enum AcombaGlFiles_e
        Journal = 1
        Deposit = 2
        Gift_Cards = 3
    End Enum
    ''' <summary>
    ''' Returns the base name for each GL export file. An unmapped value gives an empty string, so
    ''' callers building a path should check for that.
    ''' </summary>
    Public Function ReturnAcombaGlFileName(ByVal MyAcombaGlFileNumber As AcombaGlFiles_e) As String
        Dim zzRet As String = ""
        Try
            Select Case MyAcombaGlFileNumber
                Case AcombaGlFiles_e.Deposit
                    zzRet = "Deposit"
                Case AcombaGlFiles_e.Gift_Cards
                    zzRet = "Gift_Cards"
                Case AcombaGlFiles_e.Journal
                    zzRet = "Journal"
            End Select
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ReturnAcombaGlFileName", ex.Message, Erl)
        End Try

        Return zzRet
    End Function
    ''' <summary>
    ''' Extensions follow the enum values padded to three digits (Journal 1 gives "001"), but each
    ''' one is spelled out case by case. Adding an enum member without a case here returns an empty
    ''' string.
    ''' </summary>
    Public Function ReturnAcombaGlFileExtension(ByVal MyAcombaGlFileNumber As AcombaGlFiles_e) As String
        Dim zzRet As String = ""
        Try
            Select Case MyAcombaGlFileNumber
                Case AcombaGlFiles_e.Deposit
                    zzRet = "002"
                Case AcombaGlFiles_e.Gift_Cards
                    zzRet = "003"
                Case AcombaGlFiles_e.Journal
                    zzRet = "001"
            End Select
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ReturnAcombaGlFileName", ex.Message, Erl)
        End Try

        Return zzRet
    End Function
    Public Structure Acomba_struc
        Public sF1000_Dta_Path As String
        Public ListOfCompany As DataTable
    End Structure
    Public Structure Configuration_struc
        Public ID As Int64
        Public ClearViewURL As String
        Public ClearViewUserName As String
        Public ClearViewPassword As String
        Public ClearViewSupName As String
        Public ClearViewMultiUser As Boolean
    End Structure
    Public Enum OverwriteConfirmation_e
        NotAnswered = 0
        Yes_e = 1
        YesToAll_e = 2
        No_e = 3
        NoToAll_e = 4
    End Enum
    Public Enum WhatToFetch_e
        Syvanix
        AccountingSummary
        Companies_e
    End Enum
    Public Enum LabourColumns
        ChargeTo
        From
        Employee
        Hours
        Cost
        TimeFrom
        TimeTo
    End Enum

    Public Enum LabourAdjustmentDateChangeChoice_e
        LoadFromDate
        ChangeExistingDate
    End Enum
    Public Function CompanyListToDataTable(ByRef MyDataTable As DataTable) As Boolean
        Dim zzRet As Boolean = False
        Try
            If File.Exists(gsAcombaAccountsXmlPath) Then
                MyDataTable = New DataTable
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "CompanyListToDataTable", ex.Message, Erl)
        End Try
        Return zzRet
    End Function
    ''' <summary>
    ''' Uses an empty string to mean "use the default question". Any answer other than Yes returns
    ''' False, including Cancel and closing the box.
    ''' </summary>
    Public Function ConfirmDelete(Optional ByVal sMessage As String = "") As Boolean
        Dim zzRet As Boolean = False
        Try
            If sMessage = "" Then sMessage = "Are you sure you want to delete?"
            If MsgBox(sMessage, MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                zzRet = True
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ConfirmDelete", ex.Message, Erl)
        End Try
        Return zzRet
    End Function
    ''' <summary>
    ''' Rebuilds one tab per company. Tab text comes from Clearview_Name and the grid is named after
    ''' Company_Name. DataGridViewFromAccountNumber depends on both of these and on the grid being
    ''' the tab's first control.
    ''' </summary>
    Public Function AddMyRestaurantTabs(ByRef MyTabControl As TabControl) As Boolean
        Dim zzRet As Boolean = False
        Try
            ' Walks backwards from the last tab to index 1. Removing an item then never shifts a
            ' tab that has not been visited yet. Tab 0 and any tab named RawData are always kept.
            If MyTabControl.TabPages.Count > 1 Then
                For nCount = MyTabControl.TabPages.Count - 1 To 1 Step -1
                    If MyTabControl.TabPages(nCount).Name <> "RawData" Then
                        MyTabControl.TabPages.Remove(MyTabControl.TabPages(nCount))
                    End If
                Next
            End If

            Dim MyTable As New DataTable
            ' Companies are added in row order. If the call returns False, no company tabs are
            ' added, but the function still reports success.
            If CompaniesToDataTable(MyTable, 0) Then
                For Each oRow As DataRow In MyTable.Rows
                    Dim MyTab As New TabPage
                    MyTab.Text = oRow("Clearview_Name").ToString
                    ' Adding the page through Controls places it in TabPages, which is the
                    ' collection DataGridViewFromAccountNumber searches.
                    MyTabControl.Controls.Add(MyTab)
                    Dim MyDataGridView As New DataGridView
                    ' The grid is named after Company_Name while the tab shows Clearview_Name.
                    ' Lookups by account number match on the tab text, not on this name.
                    MyDataGridView.Name = oRow("Company_Name").ToString
                    MyDataGridView.Columns.Add("AccountNumber", "AccountNumber")
                    MyDataGridView.Columns.Add("Description", "Description")
                    MyDataGridView.Columns.Add("Debit", "Debit")
                    MyDataGridView.Columns.Add("Credit", "Credit")

                    MyDataGridView.Dock = DockStyle.Fill
                    ' This grid must stay the first control on the page, because
                    ' DataGridViewFromAccountNumber reads Controls(0) and casts it.
                    MyTab.Controls.Add(MyDataGridView)
                Next
            End If
            zzRet = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "AddMyRestaurantTabs", ex.Message, Erl)
        End Try
        Return zzRet
    End Function
    ''' <summary>
    ''' Loads the full company table on each call and scans it for the first row whose lookup
    ''' column, as text, equals LookupValue. It returns the text of the other column from that row,
    ''' or Nothing when no row matches or the load fails.
    ''' </summary>
    Public Function AcombaCompanyInfo(ByVal LookupColumn As ColName_AcombaCompany, ByVal LookupValue As Object, ByVal ReturnValueFromColumn As ColName_AcombaCompany) As Object
        Dim zzRet As Object = Nothing
        Try
            Dim sFieldName As String = FieldNameFromColumn(LookupColumn)
            Dim sReturnFieldName As String = FieldNameFromColumn(ReturnValueFromColumn)

            Dim MyDataTable As New DataTable
            If CompaniesToDataTable(MyDataTable, 0) Then
                For Each oRow As DataRow In MyDataTable.Rows
                    ' LookupValue is an Object, so this comparison is late-bound. A number such as
                    ' 4100 is compared against the row's text "4100".
                    If oRow(sFieldName).ToString = LookupValue Then
                        ' Exit For makes the first matching row win when two companies share the
                        ' same value.
                        zzRet = oRow(sReturnFieldName).ToString
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ReturnAcombaCompyInfo", ex.Message, Erl)
        End Try
        Return zzRet
    End Function
    ''' <summary>
    ''' Translates the enum into the column names of the company table. AccountNumber maps to
    ''' Credit_Account and Identifier to Clearview_Name, the column used for tab text. An unmapped
    ''' value returns an empty string, and indexing a row with it then throws inside
    ''' AcombaCompanyInfo, which logs the error and returns Nothing.
    ''' </summary>
    Public Function FieldNameFromColumn(ByVal LookupColumn As ColName_AcombaCompany) As String
        Dim zzRet As String = ""
        Try
            Select Case LookupColumn
                Case ColName_AcombaCompany.AccountNumber
                    zzRet = "Credit_Account"
                Case ColName_AcombaCompany.CompanyName
                    zzRet = "Company_Name"
                Case ColName_AcombaCompany.ExportPath
                    zzRet = "Path_Export"
                Case ColName_AcombaCompany.ID
                    zzRet = "ID"
                Case ColName_AcombaCompany.Identifier
                    zzRet = "Clearview_Name"
                Case ColName_AcombaCompany.ImportPath
                    zzRet = "Path_Import"
            End Select
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "FieldNameFromColumn", ex.Message, Erl)
        End Try

        Return zzRet

    End Function
    ''' <summary>
    ''' Works in two steps: account number to Clearview_Name through the company table, then
    ''' Clearview_Name to the tab with that text. The function returns the grid on that tab, or
    ''' Nothing when nothing matches.
    ''' </summary>
    Public Function DataGridViewFromAccountNumber(ByRef MyTabControl As TabControl, ByVal AccountNumber As String) As DataGridView
        Dim zzRet As DataGridView = Nothing
        Try
            Dim MyIdentifier As String = CStr(AcombaCompanyInfo(ColName_AcombaCompany.AccountNumber, AccountNumber, ColName_AcombaCompany.Identifier))
            For Each oPage As TabPage In MyTabControl.TabPages
                ' The loop has no Exit, so if two tabs carry the same text, the later one's grid
                ' is returned.
                If oPage.Text = MyIdentifier Then
                    zzRet = CType(oPage.Controls(0), DataGridView)
                End If
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DataGridViewFromAccountNumber", ex.Message, Erl)
        End Try
        Return zzRet
    End Function
    ''' <summary>
    ''' Each ReadIni call supplies the value used when the key is absent, so a missing INI still
    ''' yields a full set of settings.
    ''' </summary>
    Public Function LoadProgramSettings() As Boolean
        Dim zzRet As Boolean = False
        Try
            WriteToLog(msModuleName & "\LoadProgramSettings")

            ' This flag is read first because it decides where the ClearView name, user and
            ' password are read from below.
            gbClearViewMultiUser = ReadIni("ClearView", "gbClearViewMultiUser", False)
            gsClearViewURL = ReadIni("ClearView", "gsClearViewURL", "https://www.qssweb.com/clearview/mcdsso/mcdsso.aspx")
            gbWebServiceOverWriteSecurity = ReadIni("ClearView", "gbWebServiceOverWriteSecurity", True)
            gsWebService = ReadIni("ClearView", "gsWebService", "webservice.example")
            gsWebServicePath = ReadIni("ClearView", "gsWebServicePath", "https://webservice.example/evbevio/rest/")
            gbWebServiceSecure = ReadIni("ClearView", "gbWebServiceSecure", True)
            gbCertificateAcceptAny = ReadIni("ClearView", "gbCertificateAcceptAny", False)
            goSecurityProtocolType = ReadIni("ClearView", "goSecurityProtocolType", 192)

            ' In multi-user mode the credentials come from Visual Basic's per-user application
            ' settings, keyed by assembly name, so each Windows user keeps their own. Otherwise
            ' they come from the shared INI. In both cases the stored password is run through
            ' DecryptString.
            If gbClearViewMultiUser Then
                gsClearViewSupName = GetSetting(My.Application.Info.AssemblyName, "ClearView", "gsClearViewSupName", "")
                gsClearViewSUserName = GetSetting(My.Application.Info.AssemblyName, "ClearView", "gsClearViewSUserName", "")
                gsClearViewSPassword = DecryptString(GetSetting(My.Application.Info.AssemblyName, "ClearView", "gsClearViewSPassword", ""))
            Else
                gsClearViewSupName = ReadIni("ClearView", "gsClearViewSupName", "")
                gsClearViewSUserName = ReadIni("ClearView", "gsClearViewSUserName", "")
                gsClearViewSPassword = DecryptString(ReadIni("ClearView", "gsClearViewSPassword", ""))
            End If
            gsSiteName = ReadIni("Settings", "gsSiteName", "")
            gsLastVersion = ReadIni("Settings", "gsLastVersion", "")
            gdTolerence = ReadIni("Settings", "gdTolerence", 0)
            ' Reaches into the default frmMain instance. This routine therefore expects that form
            ' to be available.
            frmMain.lblTolerence.Text = gdTolerence
            gbrbDeductDonationsFromGiftCardOther = ReadIni("Settings", "gbrbDeductDonationsFromGiftCardOther", True)
            gbExportInASCII = ReadIni("Settings", "gbExportInASCII", False)
            giSecondsToWaitForWebPage = ReadIni("Settings", "giSecondsToWaitForWebPage", 10)
            zzRet = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadProgramSettings", ex.Message, Erl)
        End Try
        Return zzRet
    End Function
    ''' <summary>
    ''' Writes the same keys LoadProgramSettings reads, plus gsThisVersion. Credentials go back to
    ''' whichever store gbClearViewMultiUser selects, and the password is passed through
    ''' EncryptString before it is saved.
    ''' </summary>
    Public Function SaveProgramSettings() As Boolean
        Dim zzRet As Boolean = False
        Try
            WriteToLog(msModuleName & "\SaveProgramSettings")

            ' The multi-user flag is saved as well, so the next load looks for the credentials in
            ' the same store they were written to.
            writeIni("ClearView", "gbClearViewMultiUser", gbClearViewMultiUser)
            writeIni("ClearView", "gbWebServiceOverWriteSecurity", gbWebServiceOverWriteSecurity)
            writeIni("ClearView", "gsWebService", gsWebService)
            writeIni("ClearView", "gsWebServicePath", gsWebServicePath)
            writeIni("ClearView", "gbWebServiceSecure", gbWebServiceSecure)
            writeIni("ClearView", "gbCertificateAcceptAny", gbCertificateAcceptAny)
            writeIni("ClearView", "goSecurityProtocolType", goSecurityProtocolType)

            If gbClearViewMultiUser Then
                SaveSetting(My.Application.Info.AssemblyName, "ClearView", "gsClearViewSupName", gsClearViewSupName)
                SaveSetting(My.Application.Info.AssemblyName, "ClearView", "gsClearViewSUserName", gsClearViewSUserName)
                SaveSetting(My.Application.Info.AssemblyName, "ClearView", "gsClearViewSPassword", EncryptString(gsClearViewSPassword))
            Else
                writeIni("ClearView", "gsClearViewSupName", gsClearViewSupName)
                writeIni("ClearView", "gsClearViewSUserName", gsClearViewSUserName)
                writeIni("ClearView", "gsClearViewSPassword", EncryptString(gsClearViewSPassword))
            End If

            writeIni("ClearView", "gsClearViewURL", gsClearViewURL)

            writeIni("Settings", "gsSiteName", gsSiteName)
            writeIni("Settings", "gsThisVersion", gsThisVersion)
            writeIni("Settings", "gsLastVersion", gsLastVersion)
            writeIni("Settings", "gdTolerence", gdTolerence)
            frmMain.lblTolerence.Text = gdTolerence
            writeIni("Settings", "gbrbDeductDonationsFromGiftCardOther", gbrbDeductDonationsFromGiftCardOther)
            writeIni("Settings", "gbExportInASCII", gbExportInASCII)
            writeIni("Settings", "giSecondsToWaitForWebPage", giSecondsToWaitForWebPage)
            zzRet = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SaveProgramSettings", ex.Message, Erl)
        End Try
        Return zzRet
    End Function
    ''' <summary>
    ''' A Color parameter cannot default to a real color. Nothing therefore becomes the empty Color,
    ''' and the comparison below treats it as "no color given", which means ButtonFace.
    ''' </summary>
    Public Function SetStatus(ByVal sText As String, Optional ByVal cBackColor As Color = Nothing) As Boolean
        Dim zzRet As Boolean = False
        Try
            frmMain.lblStatus.Text = sText
            If cBackColor = Nothing Then
                frmMain.lblStatus.BackColor = SystemColors.ButtonFace
            Else
                frmMain.lblStatus.BackColor = cBackColor
            End If
            ' Refresh repaints the form at once rather than waiting for the message loop. The
            ' status then shows even while the calling code keeps the UI thread busy.
            frmMain.lblStatus.Invalidate()
            frmMain.Refresh()
            zzRet = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SetStatus", ex.Message, Erl)
        End Try
        Return zzRet
    End Function

    ''' <summary>
    ''' Builds the whole export in memory, then replaces sTargetFile with it. An empty SourceTable
    ''' writes nothing and returns False. Column 0 is the account, 1 the description, 2 the debit
    ''' and 3 the credit.
    ''' </summary>
    Public Function GenerateAcombaFile(ByRef SourceTable As DataTable, ByVal sTargetFile As String, ByVal sSubject As String, ByVal dDate As System.DateTime) As Boolean
        Dim zzRet As Boolean = False
        Try
            If SourceTable.Rows.Count > 0 Then
                Dim sReturn As String = sSubject & vbCrLf
                sReturn = sReturn & "LGL7" & vbCrLf
                ' There are three header lines: the subject, the literal LGL7, then E followed by
                ' the date as yyMMdd and the subject. For example, 15 March 2024 with subject
                ' "Journal" gives "E240315Journal".
                sReturn = sReturn & "E" & Format(dDate, "yyMMdd") & sSubject & vbCrLf

                For nRowCount = 0 To SourceTable.Rows.Count - 1
                    ' DBNull is not Nothing, but its ToString is empty. A null account therefore
                    ' also reaches the Exit For below.
                    If SourceTable.Rows(nRowCount)(0) Is Nothing = False Then
                        Dim sAccount As String = SourceTable.Rows(nRowCount)(0).ToString
                        Dim sName As String = ""
                        Dim sDebit As String = ""
                        Dim sCredit As String = ""
                        ' The first row with a blank account ends the export. Rows after it are
                        ' ignored even if they hold data.
                        If sAccount = "" Then
                            Exit For
                        Else
                            If SourceTable.Rows(nRowCount)(1) Is Nothing Then
                                sName = ""
                            Else
                                sName = SourceTable.Rows(nRowCount)(1).ToString
                            End If

                            sDebit = Format(MakeZeroIfNull(SourceTable.Rows(nRowCount)(2).ToString, ""), "#####0.00")
                            sCredit = Format(MakeZeroIfNull(SourceTable.Rows(nRowCount)(3).ToString, ""), "#####0.00")
                            ' Only the non-zero side is kept. When both sides are zero, the debit
                            ' stays as "0.00" and the credit is blanked, so every line still
                            ' carries one amount. When both are non-zero, both are written.
                            If sDebit = "0.00" And sCredit = "0.00" Then
                                sCredit = ""
                            Else
                                If sDebit = "0.00" Then
                                    sDebit = ""
                                Else
                                    If sCredit = "0.00" Then
                                        sCredit = ""
                                    End If
                                End If
                            End If

                            ' Each field is padded, then cut to a fixed width. The account is
                            ' right-aligned in 7 characters, and a longer account keeps only its
                            ' last 7. Account "4100" becomes three spaces and 4100, after the
                            ' leading X.
                            sReturn = sReturn & "X" & (Space(7) + sAccount).Substring(Len(Space(7) + sAccount) - 7)
                            ' The description is left-aligned and truncated or space-padded to
                            ' exactly 30 characters.
                            sReturn = sReturn & (sName & Space(30)).Substring(0, 30)
                            ' Amounts are right-aligned in 9 characters. A debit of 125.5 formats
                            ' as "125.50" and gets 3 leading spaces, while a blanked amount
                            ' becomes 9 spaces. Each detail line is 1+7+30+9+9 = 56 characters.
                            sReturn = sReturn & (Space(9) + sDebit).Substring(Len(Space(9) + sDebit) - 9)
                            sReturn = sReturn & (Space(9) + sCredit).Substring(Len(Space(9) + sCredit) - 9) & vbCrLf
                        End If
                    End If
                Next

                ' The old file is deleted first, so a failed write leaves no file rather than the
                ' previous export.
                If IO.File.Exists(sTargetFile) Then
                    IO.File.Delete(sTargetFile)
                End If
                If WritetextToFile(sReturn, sTargetFile) Then
                    zzRet = True
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ExportMySheet", ex.Message, Erl)
        End Try

        Return zzRet
    End Function

    ''' <summary>
    ''' Returns True when logging is off as well, since nothing was attempted. Each call opens,
    ''' writes and closes the file, so nothing stays open between calls.
    ''' </summary>
    Public Function WriteToLog(ByVal sText As String, Optional ByVal DateStamped As Boolean = True) As Boolean
        Dim zzRet As Boolean = False
        Try

            If gbEnableDebugLog Then
                Dim s As String = ""
                ' With DateStamped off, the entry has just the message line and no timestamp or
                ' separator.
                If DateStamped Then
                    s = s & "Date/Time: " & Format(Now(), "yyyy-MM-dd HH:mm:ss") & vbCrLf
                End If
                s = s & "Message: " & sText & vbCrLf

                If DateStamped Then
                    s = s & "----------------------------------------------"
                End If

                Debug.Print(s)

                Dim sw As StreamWriter
                Dim fi As New FileInfo(gsLogFile)
                ' Appends to an existing log or creates it on first use. The log is never
                ' truncated here.
                If fi.Exists Then
                    sw = File.AppendText(gsLogFile)
                Else
                    sw = File.CreateText(gsLogFile)
                End If

                sw.Write(s & vbCrLf)
                sw.Flush()
                sw.Close()
                sw = Nothing
            End If

            zzRet = True
        Catch ex As Exception
            ' Errors here are not passed to WriteToErrorLog. The caller only sees the False
            ' result.
            zzRet = False
        End Try

        Return zzRet
    End Function
    ''' <summary>
    ''' Every test runs, and a later match overwrites an earlier one, so the last matching rule sets
    ''' the rank. "NON FOOD ITEMS" first gets 3 from FOOD ITEMS, then 6 from NON. A category
    ''' matching nothing ranks 0. Matching is case-insensitive through ToUpper.
    ''' </summary>
    Public Function SyvanixSortOrder(ByVal sCategory As String) As Integer
        Dim zzRet As Integer = 0
        Try
            If sCategory.ToUpper.Contains("GST") Or sCategory.ToUpper.Contains("TPS") Then
                zzRet = 1
            End If
            If sCategory.ToUpper.Contains("PST") Or sCategory.ToUpper.Contains("TVQ") Then
                zzRet = 2
            End If
            If sCategory.ToUpper.Contains("FOOD ITEMS") Or sCategory.ToUpper.Contains("ALIMENT") Then
                zzRet = 3
            End If
            If sCategory.ToUpper.Contains("PAPER") Or sCategory.ToUpper.Contains("PAPIER") Then
                zzRet = 4
            End If
            If sCategory.ToUpper.Contains("OPERAT") Or sCategory.ToUpper.Contains("FOURNI") Then
                zzRet = 5
            End If
            ' This test checks only for NON, so it catches any category containing those letters,
            ' not just a separate word.
            If sCategory.ToUpper.Contains("NON") Then
                zzRet = 6
            End If
            If sCategory.ToUpper.Contains("PREMI") Or sCategory.ToUpper.Contains("PROMO") Then
                zzRet = 7
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SyvanixSortOrder", ex.Message, Erl)
        End Try
        Return zzRet
    End Function
    Public Function ConfirmOverwrite() As OverwriteConfirmation_e
        ' Left unassigned, so if the form call throws, the function returns 0, which is
        ' NotAnswered.
        Dim zzRet As OverwriteConfirmation_e
        Try
            zzRet = frmOverwriteConfirmation.LoadTheForm()

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ConfirmOverwrite", ex.Message, Erl)
        End Try
        Return zzRet
    End Function
    ''' <summary>
    ''' MyComboBox is typed Object, so Items and SelectedIndex are resolved at run time. Any control
    ''' exposing those members works.
    ''' </summary>
    Public Sub SetupOverwriteCombo(ByRef MyComboBox As Object)
        Try
            ' Saves the selection before the items are cleared and restores it afterwards. Index 0
            ' means overwrite yes and 1 means no in both languages, so switching language keeps
            ' the user's choice.
            Dim nSelectedIndex As Integer = MyComboBox.SelectedIndex
            MyComboBox.Items.Clear()
            If gsLangage = "English" Then
                MyComboBox.Items.Add("Overwrite Yes")
                MyComboBox.Items.Add("Overwrite No")
            Else
                MyComboBox.Items.Add("Ecrase Oui")
                MyComboBox.Items.Add("Ecrase Non")
            End If
            MyComboBox.SelectedIndex = nSelectedIndex
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TranslateOverwireCombo", ex.Message, Erl)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the site row by gsUniqueID, then inserts one open-log record with the site ID,
    ''' machine name, Windows user and application version. The function returns True only when the
    ''' insert result equals 1.
    ''' </summary>
    Public Function LogOpenOnTheServer()
        Dim zzRet As Boolean = False
        Try
            If gsUniqueID <> "" Then
                Dim oNVC As New Specialized.NameValueCollection()

                Dim sReturnID As String = ""

                Dim sSQL As String = ""

                sSQL = sSQL & " Select * "
                sSQL = sSQL & " From `garneren`.`tblsites` "
                ' Backslashes are doubled and single quotes doubled before the ID is placed inside
                ' the quoted SQL literal.
                sSQL = sSQL & " Where UniqueID = '" & gsUniqueID.Replace("\", "\\").Replace("'", "''") & "'"

                Dim MyTable As DataTable = RESTBigGet(sSQL)
                ' If no site row has this ID, nothing is inserted and the result stays False.
                If MyTable.Rows.Count > 0 Then
                    sReturnID = MyTable.Rows(0).Item("ID").ToString

                    oNVC.Add("tblSite_ID", sReturnID)
                    oNVC.Add("ComputerName", My.Computer.Name)
                    oNVC.Add("UserName", My.User.Name)
                    oNVC.Add("AppVersion", My.Application.Info.Version.ToString)

                    Dim nID As String = RESTInsert("`garneren`.`tblOpenLog`", oNVC)

                    zzRet = (nID = 1)

                End If

                ' Reached whether or not a row was found, so the fetched table is released in both
                ' cases.
                MyTable.Dispose()
                MyTable = Nothing
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LogOpenOnTheServer", ex.Message, Erl)
        End Try
        Return zzRet
    End Function

End Module
