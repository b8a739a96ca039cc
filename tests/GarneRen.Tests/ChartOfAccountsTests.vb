''' <summary>
''' Drives the chart-of-accounts form through its own buttons against the new database each test
''' gets, and checks four things: a chart is kept apart per company, the description and check-all
''' buttons act on every line, the gift-cards-only box disables the other lines, and the
''' exported-files list shows only the right files. NewCompany saves a company and returns the ID
''' the save gave it. OpenChart shows the form, selects that company in the combo and clicks Load,
''' so a company must exist before its chart is opened. Values typed into one form are read back
''' only after cmdSave, either through a second OpenChart or through GetMyCompany.
''' </summary>
Public Class ChartOfAccountsTests
    Inherits NewDatabase

    Private Shared Function NewCompany(ByVal iNumber As Integer, Optional ByVal sExportPath As String = "") As Long
        ' Reference_Number is "R", the number, then six characters of a new GUID, so calls with
        ' the same number still get different references.
        Dim c As New Company_Struc With {.Unique_Number = iNumber, .Reference_Number = "R" & iNumber & Guid.NewGuid.ToString.Substring(0, 6),
                                         .Company_Name = "Store " & iNumber, .Path_Export = sExportPath}
        Assert.True(SaveMyCompany(c))
        ' The ID is read back from c after the save, so this relies on SaveMyCompany filling it
        ' in.
        Return c.ID
    End Function

    Private Shared Function OpenChart(ByVal ID As Long) As frmChartOfAccounts
        Dim f As New frmChartOfAccounts
        f.Show()
        ' The combo is matched on the company ID, not the text, and the form must already be shown
        ' before the selection and the Load click take effect.
        SelectComboBoxItemByValue(f.cboCompany.ComboBox, ID)
        f.cmdLoad.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub ChartSavedThroughTheFormComesBackForItsCompanyOnly()
        Dim lFirst As Long = NewCompany(41)
        Dim lSecond As Long = NewCompany(42)
        Using f = OpenChart(lFirst)
            f.chkVisaMobile.Checked = True : f.txtVisaDebitMobile.Text = "1010" : f.txtVisaCreditMobile.Text = "4010" : f.txtVisaNameMobile.Text = "Visa mobile"
            f.chkPST.Checked = True : f.txtPSTCredit.Text = "2310"
            f.chkSyvanixHST.Checked = True : f.txtSyvanixHSTDebit.Text = "2320"
            f.txtDeposit1Name2.Text = "Deposits" : f.txtPrefix.Text = "ST41" : f.chkDeposit1.Checked = True
            f.chkSales.Checked = True : f.chkMultipleDailyCashDeposits.Checked = True
            ' Enter in a box does not close the chart.
            f.txtVisaDebitMobile.Focus()
            ' ProcessDialogKey is a protected member of Form, so it is invoked by reflection to
            ' send Enter while a text box has focus; the chart must still be visible afterwards.
            GetType(Form).GetMethod("ProcessDialogKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Keys.Enter})
            Assert.True(f.Visible)
            f.cmdSave.PerformClick()
            ' A label still reading "0" would mean the save gave the chart no row ID.
            Assert.NotEqual("0", f.lblID.Text)
        End Using
        ' The second company was never edited, so its chart must load with the box unchecked and
        ' the account blank, not with the first company's values.
        Using f = OpenChart(lSecond)
            Assert.False(f.chkVisaMobile.Checked)
            Assert.Equal("", f.txtVisaDebitMobile.Text)
        End Using
        Using f = OpenChart(lFirst)
            Assert.True(f.chkVisaMobile.Checked)
            Assert.Equal("1010", f.txtVisaDebitMobile.Text)
            Assert.Equal("4010", f.txtVisaCreditMobile.Text)
            Assert.Equal("Visa mobile", f.txtVisaNameMobile.Text)
            Assert.True(f.chkPST.Checked)
            Assert.Equal("2310", f.txtPSTCredit.Text)
            Assert.True(f.chkSyvanixHST.Checked)
            Assert.Equal("2320", f.txtSyvanixHSTDebit.Text)
            Assert.Equal("Deposits", f.txtDeposit1Name2.Text)
            Assert.True(f.chkDeposit1.Checked)
            Assert.Equal("ST41", f.txtPrefix.Text)
            Assert.True(f.chkMultipleDailyCashDeposits.Checked)
        End Using
        ' The export reads the same chart through the company.
        Dim oCompany As New Company_Struc With {.ID = lFirst}
        ' GetMyCompany loads RelatingChartOfAccounts from the same saved row, so the export sees
        ' what the form stored.
        Assert.True(GetMyCompany(oCompany))
        Assert.Equal("1010", oCompany.RelatingChartOfAccounts.Visa_Debit_Mobile)
        Assert.Equal("2320", oCompany.RelatingChartOfAccounts.SyvanixHST_Debit)
    End Sub

    <Fact>
    Public Sub DescriptionsAndChecksActOnEveryLine()
        Using f = OpenChart(NewCompany(43))
            ' The default descriptions copy each line's label into its name box, and this is
            ' checked on lines from three different parts of the form.
            f.cmdDefaultDescription.PerformClick()
            Assert.Equal(f.Label_Cash.Text, f.txtCashName.Text)
            Assert.Equal(f.Label9.Text, f.txtVisaNameMobile.Text)
            Assert.Equal(f.Label_Syvanix_HST.Text, f.txtSyvanixHSTDescription.Text)
            f.cmdClearDescriptions.PerformClick()
            Assert.Equal("", f.txtCashName.Text)
            ' Check All ticks every line except gift-cards-only, which would otherwise disable the
            ' other lines (see the next test).
            f.cmdCheckAll.PerformClick()
            Assert.True(f.chkUber.Checked And f.chkAmexMobile.Checked And f.chkSyvanixBank.Checked)
            Assert.False(f.chkGiftCardsOnly.Checked)
            f.cmdCheckNone.PerformClick()
            Assert.False(f.chkUber.Checked Or f.chkAmexMobile.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub GiftCardsOnlyLeavesOnlyItsLinesEnabled()
        Using f = OpenChart(NewCompany(44))
            f.chkSales.Checked = True
            ' With sales on, gift-cards-only disables lines such as Uber but leaves the gift card
            ' and deposit-name boxes enabled, and unchecking it enables them again.
            f.chkGiftCardsOnly.Checked = True
            Assert.False(f.txtUberDebit.Enabled)
            Assert.True(f.txtGiftCardDebit.Enabled)
            Assert.True(f.txtDeposit1Name2.Enabled)
            f.chkGiftCardsOnly.Checked = False
            Assert.True(f.txtUberDebit.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExportedFilesOfATwoDigitCompanyAreListed()
        ' A new GUID folder keeps files from earlier runs out of the list.
        Dim sFolder As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString)
        IO.Directory.CreateDirectory(sFolder)
        ' The extension of GlImport.1202 starts with 12, the company's two-digit number, while
        ' GlImport.txt does not, so exactly one item is expected.
        IO.File.WriteAllText(IO.Path.Combine(sFolder, "GlImport.1202"), "x")
        IO.File.WriteAllText(IO.Path.Combine(sFolder, "GlImport.txt"), "x")
        NewCompany(12, sFolder)
        Using f As New frmExportedToAcomba
            f.Show()
            Assert.Equal(1, f.ListView1.Items.Count)
            ' The third column of the list holds the file's path, which ends in the file name.
            Assert.EndsWith("GlImport.1202", f.ListView1.Items(0).SubItems(2).Text)
        End Using
    End Sub
End Class
