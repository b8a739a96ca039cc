' Administration and language, against an in-process stand-in server whose
' REST pages (the licence server) run on the MariaDB that stubs/stand-ins starts.
Public Class AdministrationTests
    Inherits NewDatabase
    Implements IDisposable
    Private Shared ReadOnly moMariaDB As New Lazy(Of Integer)(Function()
                                                                  Dim p As Process = Process.Start(IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/stand-ins")))
                                                                  p.WaitForExit()
                                                                  Return p.ExitCode
                                                              End Function)
    Private ReadOnly moServer As StandInServer.Server
    ''' <summary>
    ''' A random tag per instance prefixes every site name this test registers, so cleanup deletes
    ''' only its own sites.
    ''' </summary>
    Private ReadOnly msTag As String = "Test site " & Guid.NewGuid.ToString("N").Substring(0, 8)

    Public Sub New()
        Assert.Equal(0, moMariaDB.Value)
        Dim sData As String = IO.Path.Combine(msDir, "data.xml")
        ' The server starts from an empty data file on a port picked from 19000 to 19499. The web
        ' service globals are then pointed at it over plain http.
        IO.File.WriteAllText(sData, "<StandInData/>")
        Dim iPort As Integer = 19000 + New Random().Next(500)
        moServer = StandInServer.Server.Start(sData, iPort)
        gsWebService = "127.0.0.1:" & iPort : gsWebServicePath = "http://127.0.0.1:" & iPort & "/evbevio/rest/" : gbWebServiceSecure = False
        gsLangage = "English" : gbClearViewMultiUser = False
        ' The settings are saved so code that reloads them sees this server and single-user mode.
        Assert.True(SaveProgramSettings())
        ' Removing the security file makes the first registration start without a stored identity.
        IO.File.Delete(gsSecurityFile)
    End Sub

    Private Sub DisposeSites() Implements IDisposable.Dispose
        ' The LEFT JOIN deletes the tagged sites together with any open-log rows that refer to
        ' them. Sites with no log rows are still removed.
        RESTUpdateFromQuery("DELETE s, l FROM `garneren`.`tblsites` s LEFT JOIN `garneren`.`tblOpenLog` l ON l.tblSite_ID = s.ID WHERE s.SiteName LIKE '" & msTag & "%'")
        moServer.Stop()
        IO.File.Delete(gsSecurityFile)
        MyBase.Dispose()
    End Sub

    ' The site name typed, an ID generated when there is none yet, then Register; the unique ID.
    Private Function Register(sSiteName As String) As String
        Using f As New frmAdministration, t As Timer = Answering(DialogResult.OK)
            f.Show()
            f.txtSiteName.Text = sSiteName
            ' An ID is generated only when the field is blank. Later registrations therefore reuse
            ' the stored ID, which is why the second Register returns the same value.
            If f.txtUniqueID.Text = "" Then f.cmdGenerate.PerformClick()
            f.cmdRegister.PerformClick()
            Return f.txtUniqueID.Text
        End Using
    End Function

    Private Function Site(sUniqueID As String) As DataRow
        ' SingleOrDefault gives Nothing once the site is deleted, and throws if two rows share the
        ' ID.
        Return RESTBigGet("SELECT * FROM `garneren`.`tblsites` WHERE UniqueID = '" & sUniqueID & "'").Rows.Cast(Of DataRow).SingleOrDefault
    End Function

    Private Function ListItem(f As frmAdministrationServer, sSiteID As String) As ListViewItem
        ' Single throws when the ID is absent, so a missing row fails the test at the lookup.
        Return f.lstSites.Items.Cast(Of ListViewItem).Single(Function(o) o.Text = sSiteID)
    End Function

    <Fact>
    Public Sub RegistrationIsRefusedAgainUntilTheServerAllowsIt()
        Dim sID As String = Register(msTag & " A")
        Dim dr As DataRow = Site(sID)
        ' A new site starts with AllowUpdate "0", along with the machine and Windows user that
        ' registered it.
        Assert.Equal({msTag & " A", Environment.MachineName, New ApplicationServices.User().Name, "0"}, {CStr(dr("SiteName")), CStr(dr("ComputerName")), CStr(dr("UserName")), CStr(dr("AllowUpdate"))})
        Dim sServerID As String = "", sStoredID As String = ""
        Assert.True(ReadFromRegistry(Security_e.ServerID, sServerID) And ReadFromRegistry(Security_e.UniqueIdentifier, sStoredID))
        Assert.Equal({CStr(dr("ID")), sID}, {sServerID, sStoredID})
        ' The unique ID is kept in the registry but does not appear in the security file's text.
        Assert.DoesNotContain(sID, IO.File.ReadAllText(gsSecurityFile))

        ' With updates not allowed, registering again returns the same ID but keeps the old site
        ' name both on the server and in gsSiteName.
        Assert.Equal(sID, Register(msTag & " B"))
        Assert.Equal(msTag & " A", CStr(Site(sID)("SiteName")))
        Assert.Equal(msTag & " A", gsSiteName)

        Using f As New frmAdministrationServer
            f.Show()
            ListItem(f, sServerID).Selected = True
            f.cmdAllowUpdate.PerformClick()
            ' SubItems(4) is the allow-update column.
            Assert.Equal("True", ListItem(f, sServerID).SubItems(4).Text)
        End Using
        ' A backslash in the name is stored as typed.
        Register(msTag & " B\North")
        ' After one accepted registration, AllowUpdate is back to "0", so a further rename would
        ' be refused again.
        Assert.Equal({msTag & " B\North", "0"}, {CStr(Site(sID)("SiteName")), CStr(Site(sID)("AllowUpdate"))})
    End Sub

    <Fact>
    Public Sub TheLicenceServerRefusesEntitlementsSoBothModulesStayDisabled()
        Dim sID As String = Register(msTag)
        Dim sSiteID As String = Site(sID)("ID").ToString
        LogOpenOnTheServer()
        ' Logging the opening adds exactly one open-log row for this site.
        Assert.Equal(1, RESTBigGet("SELECT * FROM `garneren`.`tblOpenLog` WHERE tblSite_ID = " & sSiteID).Rows.Count)

        ' The entitlement editor's save is refused: the dialog stays open until closed.
        Dim iModules As Integer, bStaysOpen As Boolean
        Using t As Timer = OnDialog(Sub(f)
                                        Dim e = CType(f, frmAdministrationServerEditEntitlement)
                                        iModules = e.cboModule.Items.Count
                                        e.cboModule.SelectedIndex = 0 : e.chkActive.Checked = True : e.dpExpiry.Value = Today.AddYears(1)
                                        e.cmdSave.PerformClick()
                                        bStaysOpen = e.Visible
                                        e.Close()
                                    End Sub)
            ' LoadTheForm shows the editor modally; the handler reads and acts on it while it is
            ' open. It returns False because the save was refused.
            Assert.False(GarneRen.My.MyProject.Forms.frmAdministrationServerEditEntitlement.LoadTheForm("0", sSiteID, Nothing))
        End Using
        ' Two modules are offered, matching the two rows of tblmodules checked in the split test
        ' below.
        Assert.Equal(2, iModules)
        Assert.True(bStaysOpen)

        Dim dt As New DataTable
        ' With no entitlements granted, GetEntitlements fails and leaves the table empty, and the
        ' form's list stays empty as well.
        Assert.False(GetEntitlements(dt))
        Assert.Equal(0, dt.Rows.Count)
        Using f As New frmAdministration
            f.Show()
            f.cmdGetEntitlement.PerformClick()
            Assert.Equal(0, f.ListView1.Items.Count)
        End Using
        ' Without entitlements, the main menu items of both modules stay disabled.
        Assert.False(GarneRen.My.MyProject.Forms.frmMain.mnuAccountingSummary.Enabled)
        Assert.False(GarneRen.My.MyProject.Forms.frmMain.mnuSyvanixInvoice.Enabled)
    End Sub

    <Fact>
    Public Sub ServerAdministrationListsEditsDisallowsAndDeletesSites()
        Dim sID As String = Register(msTag)
        Dim sSiteID As String = Site(sID)("ID").ToString
        Dim sNewID As String = Guid.NewGuid.ToString
        Using f As New frmAdministrationServer
            f.Show()
            Dim o As ListViewItem = ListItem(f, sSiteID)
            ' After the ID, the columns are the name, the machine, "0", the allow flag, then two
            ' blank columns.
            Assert.Equal({msTag, Environment.MachineName, "0", "False", "", ""}, o.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text))

            ' The site editor: its (empty) entitlements, then a new unique ID and updates allowed.
            Dim iEntitlements As Integer = -1
            o.Selected = True
            Using t As Timer = OnDialog(Sub(d)
                                            Dim e = CType(d, frmAdministrationServerEditSite)
                                            iEntitlements = e.lstEntitlements.Items.Count
                                            ' The editor saves a new unique ID, so the site is
                                            ' afterwards found only by sNewID.
                                            e.txtUniqueID.Text = sNewID : e.chkAllowUpdates.Checked = True
                                            e.cmdSave.PerformClick()
                                        End Sub)
                f.cmdEdit.PerformClick()
            End Using
            Assert.Equal(0, iEntitlements)
            Assert.Equal("True", ListItem(f, sSiteID).SubItems(4).Text)
            Assert.Equal("1", CStr(Site(sNewID)("AllowUpdate")))

            ListItem(f, sSiteID).Selected = True
            f.DisallowUpdatesToolStripMenuItem.PerformClick()
            Assert.Equal("False", ListItem(f, sSiteID).SubItems(4).Text)

            ListItem(f, sSiteID).Selected = True
            ' Yes confirms the delete, which removes the site from the server and from the list.
            Using t As Timer = Answering(DialogResult.Yes)
                f.cmdDelete.PerformClick()
            End Using
            Assert.Null(Site(sNewID))
            Assert.DoesNotContain(sSiteID, f.lstSites.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        End Using
    End Sub

    <Fact>
    Public Sub TheServerAnswerSplitsIntoColumnsAndRows()
        Dim dt As DataTable = RESTBigGet("SELECT ID, ModuleName, NULL AS Nothing FROM `garneren`.`tblmodules` ORDER BY ID")
        Assert.Equal({"ID", "ModuleName", "Nothing"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        ' The NULL column comes back as an empty string in every row, and the rows follow ORDER BY
        ' ID.
        Assert.Equal({"1", "Account Summary", "", "2", "Syvanix Invoice", ""}, dt.Rows.Cast(Of DataRow).SelectMany(Function(r) r.ItemArray.Select(Function(v) CStr(v))))
        ' An empty result still carries the selected columns, giving two columns and no rows.
        dt = RESTBigGet("SELECT ID, SiteName FROM `garneren`.`tblsites` WHERE ID = 0")
        Assert.Equal(2, dt.Columns.Count)
        Assert.Equal(0, dt.Rows.Count)
    End Sub

    <Fact>
    Public Sub OptionsSavedComeBackOnTheNextOpening()
        Using f As New frmAdministration
            f.Show()
            f.TabControl1.SelectedIndex = 1
            ' Tolerance item 5 reads "0.05". The other options are changed away from the values
            ' restored at the end of the test.
            f.cboTolerence.SelectedIndex = 5 : f.chkASCII.Checked = True : f.cboSecondsToWaitForWebPages.SelectedItem = "30"
            f.rbDonationsFromAutresRecusChargement.Checked = True
            f.cmdOk.PerformClick()
        End Using
        ' Clearing the globals proves the second form reads the saved settings rather than what is
        ' still in memory.
        gdTolerence = 0 : gbExportInASCII = False : giSecondsToWaitForWebPage = 10 : gbrbDeductDonationsFromGiftCardOther = True
        Using f As New frmAdministration
            f.Show()
            Assert.Equal({"0.05", "True", "30", "False"}, {f.cboTolerence.Text, f.chkASCII.Checked.ToString, f.cboSecondsToWaitForWebPages.Text, f.rbDeductDonationsFromGiftCardOther.Checked.ToString})
        End Using
        ' Saving also refreshes the tolerance label shown on the main form.
        Assert.Equal("0.05", GarneRen.My.MyProject.Forms.frmMain.lblTolerence.Text)
        ' These globals are shared by all tests, so they are put back to the values the other
        ' tests expect.
        gbExportInASCII = False : gdTolerence = 0 : giSecondsToWaitForWebPage = 10 : gbrbDeductDonationsFromGiftCardOther = True
    End Sub

    ' The keys StartTests does not round-trip.
    <Fact>
    Public Sub EveryOtherSettingRoundTrips()
        ' These are the keys the shared test start-up does not round-trip. Each is set to a value
        ' other than its default so the load can be checked.
        gsClearViewURL = "https://cv.example/sso" : gbWebServiceOverWriteSecurity = False : gbCertificateAcceptAny = True
        gsClearViewSUserName = "mgr7" : gsSiteName = "Main St" : gsLastVersion = "1.2.3.4"
        Dim sPath As String = gsWebServicePath
        Assert.True(SaveProgramSettings())
        gsClearViewURL = "" : gbWebServiceOverWriteSecurity = True : gbCertificateAcceptAny = False
        ' Everything is blanked, so only LoadProgramSettings can restore the values.
        ' gsWebServicePath must come back as the constructor set it, and multi-user as False.
        gsClearViewSUserName = "" : gsSiteName = "" : gsLastVersion = "" : gsWebServicePath = ""
        Assert.True(LoadProgramSettings())
        Assert.Equal({"https://cv.example/sso", "False", "True", "mgr7", "Main St", "1.2.3.4", sPath, "False"},
                     {gsClearViewURL, gbWebServiceOverWriteSecurity.ToString, gbCertificateAcceptAny.ToString, gsClearViewSUserName, gsSiteName, gsLastVersion, gsWebServicePath, gbClearViewMultiUser.ToString})
        ' Both flags are put back to the values the blanking above gave them, since they outlive
        ' this test.
        gbWebServiceOverWriteSecurity = True : gbCertificateAcceptAny = False
    End Sub

    <Fact>
    Public Sub CompactAndRepairKeepsTheData()
        ' An MFA entry saved before compacting must still be readable afterwards through the
        ' reopened connection.
        Assert.True(SaveMyMFA(7, "70707070"))
        Using f As New frmAdministration, t As Timer = Answering(DialogResult.OK)
            f.Show()
            f.TabControl1.SelectedIndex = 2
            f.cmdCompactAndRepair.PerformClick()
        End Using
        Assert.Equal(ConnectionState.Open, db.State)
        Assert.Equal("70707070", GetMyMFA(7))
        ' Compacting leaves TempData.db next to the ini file, and it is removed here.
        IO.File.Delete(IO.Path.Combine(IO.Path.GetDirectoryName(gsIniFile), "TempData.db"))
    End Sub

    <Fact>
    Public Sub DebugLogShowsItsLabelAndWritesTheStepsToLogTxt()
        Using f As New frmAdministration
            f.Show()
            f.TabControl1.SelectedIndex = 2
            f.chkDebugLog.Checked = True
            ' Checking the box shows the debug label on the main form straight away.
            Assert.True(GarneRen.My.MyProject.Forms.frmMain.lblDebugMode.Available)
            f.TabControl1.SelectedIndex = 1
            ' OK saves the settings while debug logging is on, so SaveProgramSettings writes its
            ' step to the log file.
            f.cmdOk.PerformClick()
            f.TabControl1.SelectedIndex = 2
            f.chkDebugLog.Checked = False
        End Using
        Assert.False(GarneRen.My.MyProject.Forms.frmMain.lblDebugMode.Available)
        Assert.Contains("Message: modProgram\SaveProgramSettings", IO.File.ReadAllText(gsLogFile))
    End Sub

    <Fact>
    Public Sub ResetFormPositionsForgetsThem()
        Using f As New frmAdministration, t As Timer = Answering(DialogResult.OK)
            f.Show()
            ' Saving the position writes the form's Top to GarneRen\FormPosition, where GetSetting
            ' reads it back.
            SaveFormPosition(f)
            Assert.Equal(CStr(f.Top), GetSetting("GarneRen", "FormPosition", "frmAdministration_Top", ""))
            f.TabControl1.SelectedIndex = 2
            ' OK answers the confirmation. The reset then clears the stored position, so
            ' GetSetting falls back to the "" default.
            f.cmdResetFormPositions.PerformClick()
        End Using
        Assert.Equal("", GetSetting("GarneRen", "FormPosition", "frmAdministration_Top", ""))
    End Sub

    ' A French caption replaces the English one; a blank French cell keeps the caption.
    <Fact>
    Public Sub LanguageSwitchesToFrenchAndBack()
        Using f As New frmMain, g As New GroupBox With {.Name = "GroupBox1", .Text = "Files"}
            f.Controls.Add(g)
            f.cboLanguage.SelectedItem = "French"
            TranslateMyControl(g, f)
            ' With no French text stored yet, switching to French leaves the English captions.
            Assert.Equal({"Companies", "Files"}, {f.mnuCompanies.Text, g.Text})
            For Each a As String() In {New String() {"mnuCompanies", "Entreprises"}, New String() {"GroupBox1", "Fichiers"}}
                ' The stand-in's OleDbCommand (System.Data's has the same name).
                Dim c As Object = Activator.CreateInstance(dbTransaltion.GetType.Assembly.GetType("System.Data.OleDb.OleDbCommand"), "UPDATE tblTranslation SET French = ? WHERE FormName = 'frmMain' AND ControlName = ?", dbTransaltion)
                c.Parameters.AddWithValue("@French", a(1)) : c.Parameters.AddWithValue("@ControlName", a(0))
                Assert.Equal(1, c.ExecuteNonQuery())
            Next
            ' Switching to English and back to French runs the translation again with the updated
            ' table.
            f.cboLanguage.SelectedItem = "English"
            f.cboLanguage.SelectedItem = "French"
            TranslateMyControl(g, f)
            ' mnuModules has no French text and keeps "Modules".
            Assert.Equal({"Entreprises", "Modules", "Fichiers"}, {f.mnuCompanies.Text, f.mnuModules.Text, g.Text})
            f.cboLanguage.SelectedItem = "English"
            Assert.Equal("Companies", f.mnuCompanies.Text)
        End Using
        ' The combo sets the shared gsLangage, so it is reset here for later tests.
        gsLangage = "English"
    End Sub
End Class
