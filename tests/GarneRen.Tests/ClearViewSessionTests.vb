' The ClearView session through frmClearviewSession's own code, on the WebBrowser stand-in against
' an in-process stand-in server with its own data; the settings; the MFA card.
Public Class ClearViewSessionTests
    Inherits NewDatabase
    Implements IDisposable
    Private ReadOnly moServer As StandInServer.Server

    ' Mono's SendKeys sends only to the active window, which an X display has only under a window
    ' manager: one is started once for the test run (it ends with the display).
    Private Shared ReadOnly moWindowManager As New Lazy(Of Process)(Function() Process.Start("openbox"))

    Public Sub New()
        moServer = StartServer(msDir, "<Store number='2403' name='Main St'/>")
    End Sub

    ''' <summary>A new stand-in server on a free port with its data file in sDir (the user mgr7, MFA
    ''' rows 7 and 42, then sData); the program's WebBrowser and ClearView settings point at it.</summary>
    Friend Shared Function StartServer(sDir As String, sData As String) As StandInServer.Server
        ' A new server knows no session: every cookie the process kept from an earlier test is dead.
        Dim sFile As String = IO.Path.Combine(sDir, "data.xml")
        IO.File.WriteAllText(sFile, "<StandInData><User name='mgr7' password='p@ss 7' accountName='Ann Lee' userId='e77' displayName='mgr7@example.test'/>" &
                             "<MfaCard><Cell row='7' code='70707070'/><Cell row='42' code='42424242'/></MfaCard>" & sData & "</StandInData>")
        Dim iPort As Integer = 18400 + New Random().Next(500)
        Dim oServer As StandInServer.Server = StandInServer.Server.Start(sFile, iPort)
        Environment.SetEnvironmentVariable("GARNEREN_WEB_SERVER", "http://127.0.0.1:" & iPort)
        gsClearViewSUserName = "mgr7" : gsClearViewSPassword = "p@ss 7" : gsClearViewURL = "https://www.qssweb.com/clearview/mcdsso/mcdsso.aspx"
        giSecondsToWaitForWebPage = 5
        Return oServer
    End Function

    Private Sub StopServer() Implements IDisposable.Dispose
        moServer.Stop()
        MyBase.Dispose()
    End Sub

    ''' <summary>"Go to ClearView Automatically" on a new session form, its keep-alive timer held
    ''' until the sign-in is over, then one tick of it.</summary>
    Friend Shared Function GoInAuto() As frmClearviewSession
        If Not moWindowManager.IsValueCreated Then moWindowManager.Value.WaitForExit(1500)
        Dim f As New frmClearviewSession
        f.Show()
        f.TimerRefresh.Enabled = False
        f.cmdGoInAuto.PerformClick()
        f.TimerRefresh.Enabled = True
        Wait(1.5)
        Return f
    End Function

    <Fact>
    Public Sub GoInAutoSignsInWithTheCodeOfTheRowAsked()
        Assert.True(SaveMyMFA(7, "70707070") And SaveMyMFA(42, "42424242"))
        Using f As frmClearviewSession = GoInAuto()
            Assert.Equal("https://www.qssweb.com/clearview/inbox/inbox.aspx", f.WebBrowser1.Url.ToString)
            Assert.Contains(f.lblMfaRow.Text, {"7", "42"})
            Assert.Equal(GetMyMFA(CInt(f.lblMfaRow.Text)), f.lblMfaCode.Text)
            Assert.Equal("Ann Lee", f.lblAccountName.Text)
            Assert.Equal("e77", f.lblUserID.Text)
            Assert.Equal("ClearView: Connected", GarneRen.My.MyProject.Forms.frmMain.lblClearviewSession.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AWrongCodeLeavesTheSessionSignedOut()
        Assert.True(SaveMyMFA(7, "70707071") And SaveMyMFA(42, "42424243"))
        Using f As frmClearviewSession = GoInAuto()
            Assert.StartsWith("https://gas.mcd.com/nidp/app/mfa", f.WebBrowser1.Url.ToString)
            Assert.True(f.GroupBoxEnterMFA.Visible)
            Assert.Equal("N/A", f.lblSessionID.Text)
            Assert.Equal("ClearView: Not Connected", GarneRen.My.MyProject.Forms.frmMain.lblClearviewSession.Text)
        End Using
    End Sub

    ''' <summary>Opens the settings dialog, lets fill act on it once shown, and saves.</summary>
    Private Shared Sub SaveSettingsThrough(fill As Action(Of frmClearViewSettings))
        Using f As New frmClearViewSettings
            AddHandler f.Shown, Sub()
                                    fill(f)
                                    f.cmdSave.PerformClick()
                                End Sub
            f.LoadTheForm(Nothing)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsAreSavedEncryptedAndLoadedBack()
        gbClearViewMultiUser = False
        SaveSettingsThrough(Sub(f)
                                f.cmdURL.PerformClick()
                                f.txtUserName.Text = "mgr8" : f.txtPassword.Text = "pw é;8" : f.txtSupName.Text = "Martin-Syvanix"
                            End Sub)
        Assert.NotEqual("pw é;8", ReadIni("ClearView", "gsClearViewSPassword", ""))
        gsClearViewURL = "" : gsClearViewSUserName = "" : gsClearViewSPassword = "" : gsClearViewSupName = ""
        Assert.True(LoadProgramSettings())
        Assert.Equal("https://www.qssweb.com/clearview/mcdsso/mcdsso.aspx|mgr8|pw é;8|Martin-Syvanix", String.Join("|", gsClearViewURL, gsClearViewSUserName, gsClearViewSPassword, gsClearViewSupName))

        ' Cancel leaves the mode as it was.
        Using f As New frmClearViewSettings
            AddHandler f.Shown, Sub()
                                    f.chkMultiUser.Checked = True
                                    f.cmdCancel.PerformClick()
                                End Sub
            f.LoadTheForm(Nothing)
        End Using
        Assert.False(gbClearViewMultiUser)

        ' Multi-user: the defaults are the INI's; each user's own settings are kept apart.
        SaveSettingsThrough(Sub(f)
                                f.chkMultiUser.Checked = True
                                f.txtUserName.Text = "mgr9" : f.txtPassword.Text = "pw9"
                                f.cmdSetAsDefault.PerformClick()
                                f.txtUserName.Text = "" : f.txtPassword.Text = ""
                                f.cmdLoadFromDefaults.PerformClick()
                            End Sub)
        gsClearViewSUserName = "" : gsClearViewSPassword = ""
        Assert.True(LoadProgramSettings())
        Assert.True(gbClearViewMultiUser)
        Assert.Equal("mgr9|pw9|Martin-Syvanix", String.Join("|", gsClearViewSUserName, gsClearViewSPassword, gsClearViewSupName))
        gbClearViewMultiUser = False
        Assert.True(SaveProgramSettings())
    End Sub

    <Fact>
    Public Sub TheMfaCardIsToppedUpWithTheRowsThatAreMissing()
        Using f As New frmMFAImport
            Assert.Equal(100, f.ImportMyCard(String.Join(vbCrLf, Enumerable.Range(1, 100).Select(Function(i) i & " " & (10000000 + i)))))
        End Using
        Using f As New frmMFA
            f.Show()
            Assert.Equal(100, f.ListView1.Items.Count)
            f.ListView1.Items(36).Selected = True
            f.DeleteToolStripMenuItem.PerformClick()
            Assert.Equal(99, f.ListView1.Items.Count)
        End Using
        Using f As New frmMFA
            f.Show()
            Assert.Equal(100, f.ListView1.Items.Count)
            Assert.Equal("00000000", GetMyMFA(37))
            Assert.Equal("10000100", GetMyMFA(100))
            Assert.Equal("10000036", GetMyMFA(36))
        End Using
    End Sub
End Class
