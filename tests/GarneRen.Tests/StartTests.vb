Imports System.Drawing

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub EveryFormConstructs()
        ' Reflection collects every concrete Form subclass in the program's assembly. Abstract
        ' forms are left out because Activator cannot instantiate them.
        Dim aForms = GetType(frmMain).Assembly.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract).ToList()
        ' The floor of 29 makes the test fail if the query finds too few forms, and the actual
        ' count goes into the failure message.
        Assert.True(aForms.Count >= 29, aForms.Count & " forms")
        For Each t As Type In aForms
            ' CreateInstance calls each form's parameterless constructor, so a constructor that
            ' throws fails the test. Using disposes the form without ever showing it.
            Using f As Form = CType(Activator.CreateInstance(t), Form)
                Assert.NotNull(f)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub SettingsSavedAreLoadedBackIntoTheirTypes()
        ' Each setting gets a non-default value of a different kind (double, integer, boolean,
        ' strings, enum), so the round trip checks each conversion on load.
        gdTolerence = 0.25 : giSecondsToWaitForWebPage = 17 : gbExportInASCII = True
        gsClearViewSupName = "Martin-Syvanix" : gsClearViewSPassword = "s3cret é"
        gsWebService = "127.0.0.1:8081" : gbWebServiceSecure = False : goSecurityProtocolType = Net.SecurityProtocolType.Tls11
        Assert.True(SaveProgramSettings())
        ' The globals are changed to other values before loading, which proves the asserted values
        ' come from the saved settings and not from what was left in memory.
        gdTolerence = 0 : giSecondsToWaitForWebPage = 0 : gbExportInASCII = False
        gsClearViewSupName = "" : gsClearViewSPassword = "" : gsWebService = "" : gbWebServiceSecure = True
        goSecurityProtocolType = Net.SecurityProtocolType.Tls12
        Assert.True(LoadProgramSettings())
        Assert.Equal(0.25, gdTolerence)
        Assert.Equal(17, giSecondsToWaitForWebPage)
        Assert.True(gbExportInASCII)
        Assert.Equal("Martin-Syvanix", gsClearViewSupName)
        Assert.Equal("s3cret é", gsClearViewSPassword)
        Assert.Equal("127.0.0.1:8081", gsWebService)
        Assert.False(gbWebServiceSecure)
        Assert.Equal(Net.SecurityProtocolType.Tls11, goSecurityProtocolType)
        ' Loading also refreshes the tolerance label on the default main form, so 0.25 must appear
        ' there as text.
        Assert.Equal("0.25", GarneRen.My.MyProject.Forms.frmMain.lblTolerence.Text)
        ' The password is stored encrypted, on one line.
        Dim sStored As String = ReadIni("ClearView", "gsClearViewSPassword", "")
        ' ReadIni returns the raw stored text. It must differ from the plain password yet decrypt
        ' back to it.
        Assert.NotEqual("s3cret é", sStored)
        Assert.Equal("s3cret é", DecryptString(sStored))
        ' This flag is a shared global, and the tests run one at a time under the assembly
        ' attribute. Setting it back keeps the True from carrying into later tests.
        gbExportInASCII = False
    End Sub

    <Fact>
    Public Sub CachedEntitlementsEnableOnlyActiveUnexpiredModules()
        ' Both dates are relative to today, so one stays 30 days ahead and the other a day past
        ' whenever the test runs.
        Dim sFuture As String = Format(Today.AddDays(30), "yyyy-MM-dd")
        Dim sPast As String = Format(Today.AddDays(-1), "yyyy-MM-dd")
        Using f As New frmMain
            Try
                ' Records are separated by ♦ and fields by ♥: a number, a date and a flag. Record
                ' 1 is unexpired with flag 1 and record 2 is expired with flag 1, and the asserts
                ' expect only the accounting summary menu enabled.
                WriteToRegistry(Security_e.EntitledModulesData, "1♥" & sFuture & "♥1♦2♥" & sPast & "♥1♦")
                f.RefreshEntitlements()
                Assert.True(f.mnuAccountingSummary.Enabled)
                Assert.False(f.mnuSyvanixInvoice.Enabled)

                ' Record 1 now has a future date but flag 0, and record 2 is unexpired with flag
                ' 1, so the two enabled states are expected to swap.
                WriteToRegistry(Security_e.EntitledModulesData, "1♥" & sFuture & "♥0♦2♥" & sFuture & "♥1♦")
                f.RefreshEntitlements()
                Assert.False(f.mnuAccountingSummary.Enabled)
                Assert.True(f.mnuSyvanixInvoice.Enabled)
            Finally
                ' Deleting the security file in Finally removes the cached entitlements even when
                ' an assert fails.
                IO.File.Delete(gsSecurityFile)
            End Try
            ' With the file gone, neither menu is expected to be enabled.
            f.RefreshEntitlements()
            Assert.False(f.mnuAccountingSummary.Enabled)
            Assert.False(f.mnuSyvanixInvoice.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SetStatusReachesTheStatusBar()
        ' The default frmMain instance is the one expected to receive both the text and the
        ' background colour.
        Assert.True(SetStatus("Fetching...", Color.Yellow))
        Assert.Equal("Fetching...", GarneRen.My.MyProject.Forms.frmMain.lblStatus.Text)
        Assert.Equal(Color.Yellow, GarneRen.My.MyProject.Forms.frmMain.lblStatus.BackColor)
    End Sub
End Class
