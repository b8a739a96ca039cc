''' <summary>
''' Drives an embedded browser through a multi-step web sign-in and keeps the resulting ClearView
''' session alive. The steps are a credential page, an optional MFA page, a stay-signed-in prompt, a
''' launch page, and then a single-sign-on link into the inbox. The automatic path starts in
''' cmdGoInAuto_Click, which clears cookies and calls GetToTheNextPage; that method reads the
''' current URL, acts on whichever page is showing and calls itself again until the inbox is
''' reached. mbLoggedIn is shared state: TimerRefresh_Tick re-checks it every countdown cycle to
''' report the session to frmMain and to minimise or restore the form. mbSeenMFAPage limits
''' automatic MFA entry to one attempt per run, while the browser event handlers maintain
''' WebBrowser1.Tag and newurl.
''' </summary>
Public Class frmClearviewSession
    Private msModuleName As String = "frmClearviewSession"

    ''' <summary>
    ''' Remaining ticks before the next session check. It starts at 10, so the first check comes
    ''' soon after the timer is enabled; after each check TimerRefresh_Tick resets it to 60.
    ''' </summary>
    Private miRefreshSeconds As Integer = 10
    ''' <summary>
    ''' Set by AlreadySignedIn, DoTheSignIn, GetToClearView2 and the inbox branch of
    ''' GetToTheNextPage. TimerRefresh_Tick and cmdEnableAutoRefresh_Click read it to decide between
    ''' the logged-in and logged-out display.
    ''' </summary>
    Private mbLoggedIn As Boolean = False
    ''' <summary>
    ''' Cleared at the start of each automatic run. The first visit to the MFA page fills the code
    ''' automatically, and any later visit only shows GroupBoxEnterMFA so the user can finish by
    ''' hand.
    ''' </summary>
    Private mbSeenMFAPage As Boolean = False

    ''' <summary>
    ''' Ensures the form minimises itself only the first time a tick sees a live session. Nothing
    ''' shown resets it, so later sign-ins leave the window state alone.
    ''' </summary>
    Private mbHasBeenMinimized As Boolean = False

    Private Sub TranslateThisForm()
        Try
            TranslateMyControl(ToolStrip1, Me)

            ' Any value other than "English" falls through to the French captions.
            If gsLangage = "English" Then
                GroupBoxDisplayWait.Text = "Working"
                LabelMessage.Text = "One Moment Please..."
                GroupBoxWait.Text = "Working"
                lblWait.Text = "One Moment Please..."
            Else
                GroupBoxDisplayWait.Text = "En Fonction"
                LabelMessage.Text = "Un Moment SVP..."
                GroupBoxWait.Text = "En Fonction"
                lblWait.Text = "Un Moment SVP..."
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TranslateThisForm", ex.Message, Erl())
        End Try
    End Sub

    ''' <summary>
    ''' Returns True once the label has been updated. Omitting the colour (or passing Nothing, which
    ''' equals an empty Color) restores the ButtonFace background, so each status call resets any
    ''' earlier highlight.
    ''' </summary>
    Public Function SetStatus(ByVal sText As String, Optional cBackColor As Drawing.Color = Nothing) As Boolean
        Dim bAns As Boolean = False
        Try
            lblStatus.Text = sText
            If cBackColor = Nothing Then
                lblStatus.BackColor = SystemColors.ButtonFace
            Else
                lblStatus.BackColor = cBackColor
            End If
            lblStatus.Invalidate()
            ' Repaints the whole form now, so the status text appears while the calling sign-in
            ' sequence is still running inside the same handler.
            Me.Refresh()


            bAns = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SetStatus", ex.Message, Erl())

        End Try

        Return bAns
    End Function

    Private Sub frmClearviewSession_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            TranslateThisForm()

            LoadFormPosition(Me)

            ' A height under 50 is treated as no usable saved size. For example, with a 1200x800
            ' main client area and a 22-pixel status strip, the form becomes 550 wide and 400
            ' high, with Top = 800 - 22 - 100 - 400 = 278 and Left = 50.
            If Me.Height < 50 Then
                Me.Width = (frmMain.ClientRectangle.Width / 2) - 50
                Me.Height = (frmMain.ClientRectangle.Height / 2)
                Me.Top = frmMain.ClientRectangle.Height - frmMain.StatusStrip.Height - 100 - Me.Height
                Me.Left = 50
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "frmClearviewSession_Load", ex.Message, Erl())

        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the inbox is already reachable or DoTheSignIn succeeds. It returns False
    ''' when the settings are blank, the sign-in fails or an exception is logged, and the Finally
    ''' always clears the wait cursor and panel.
    ''' </summary>
    Private Function GetToClearView2() As Boolean
        Dim bAns As Boolean = False
        Try

            Me.Cursor = Cursors.WaitCursor


            GroupBoxWait.Visible = True

            WriteToLog("Navigation to Clearview Starting", True)

            If SettingsAreSet() Then

                Me.Cursor = Cursors.WaitCursor

                Dim sMessage As String = "Navigating to McWeb..."
                If gsLangage = "French" Then sMessage = "Naviguer vers McWeb"
                SetStatus(sMessage)

                WriteToLog("Navigating to https://www.mcweb.ca", True)

                Me.Cursor = Cursors.WaitCursor

                ' AlreadySignedIn itself navigates to the inbox. If a session exists, no sign-in
                ' pages are visited at all.
                If AlreadySignedIn() Then
                    bAns = True
                    mbLoggedIn = True

                Else
                    mbLoggedIn = False
                    Me.Cursor = Cursors.WaitCursor
                    If DoTheSignIn() Then

                        mbLoggedIn = True
                        bAns = True

                    End If
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "GetToClearView2", ex.Message, Erl())
        Finally
            Me.Cursor = Cursors.Default

            GroupBoxWait.Visible = False

        End Try
        Return bAns
    End Function

    ''' <summary>
    ''' The three values are trimmed, so whitespace-only entries count as blank. Or (not OrElse)
    ''' evaluates all three, and if any of them throws, the catch returns False as well.
    ''' </summary>
    Private Function SettingsAreSet() As Boolean
        Dim bAns As Boolean = False
        Try

            If gsClearViewSUserName.Trim = "" Or gsClearViewSPassword.Trim = "" Or gsClearViewURL.Trim = "" Then
                Dim sMessage As String = "Please Configure the Settings for ClearView before trying to access ClearView"
                If (gsLangage = "French") Then sMessage = "Veuillez configurer les paramètres pour ClearView avant d'essayer d'accéder à ClearView"

                MsgBox(sMessage)
                ' Opens the settings form with this form as owner and still returns False, so the
                ' caller stops instead of retrying with the old values.
                frmClearViewSettings.LoadTheForm(Me)
            Else
                bAns = True
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SettingsAreSet", ex.Message, Erl())
        End Try
        Return bAns
    End Function


    Private Sub cmdStop_Click(sender As Object, e As EventArgs) Handles cmdStop.Click
        Try
            WebBrowser1.Stop()

            GroupBoxWait.Visible = False

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdStop_Click", ex.Message, Erl())
        End Try

    End Sub

    ''' <summary>
    ''' The Exit Sub below still runs the Finally, so GroupBoxDisplayWait is hidden on both normal
    ''' and error exits.
    ''' </summary>
    Private Sub cmdGoInAuto_Click(sender As Object, e As EventArgs) Handles cmdGoInAuto.Click
        Try

            ' Dropping cookies for all the involved domains first makes the run start from the
            ' credential page instead of a half-finished session.
            ClearAllSessions()
            Wait(5)

            GroupBoxDisplayWait.Visible = True
            SetStatus("Please Wait...", Color.Yellow)

            mbSeenMFAPage = False
            lblMfaRow.Text = "N/A"
            lblMfaCode.Text = "N/A"

            WebBrowser1.Navigate("https://www.atmcd.com/")

            ' GetToTheNextPage is called twice with a pause between. The navigation just issued
            ' may not have produced its page yet when the first call inspects the URL.
            GetToTheNextPage()
            Wait(5)
            GetToTheNextPage()

            Exit Sub

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdGoInAuto_Click", ex.Message, Erl())
        Finally
            GroupBoxDisplayWait.Visible = False

        End Try

    End Sub

    ''' <summary>
    ''' Signed in means the inbox request is still on an inbox URL after the pause; any redirect,
    ''' for example to a sign-in page, yields False. The wait cursor is left on for the caller to
    ''' clear.
    ''' </summary>
    Private Function AlreadySignedIn() As Boolean
        Dim bAns As Boolean = False
        Try
            WebBrowser1.Navigate("https://www.qssweb.com/clearview/inbox/inbox.aspx")

            Wait(3)
            Me.Cursor = Cursors.WaitCursor

            If WebBrowser1.Url.ToString.Contains("inbox.aspx") Then
                bAns = True
            Else
                bAns = False
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "AlreadySignedIn", ex.Message, Erl())
        End Try
        Return bAns

    End Function
    ''' <summary>
    ''' Runs the full chain: fill and submit the credential page, accept the stay-signed-in prompt
    ''' if it appears, click the single-sign-on link on the launch page, and wait for the inbox
    ''' host. Each stage runs only when the previous WaitForPageToComplete returned True, and any
    ''' other outcome returns False.
    ''' </summary>
    Private Function DoTheSignIn() As Boolean
        Dim bAns As Boolean = False
        Try
            Dim sMessage As String = ""


            WebBrowser1.Navigate("https://www.atmcd.com/")

            If WaitForPageToComplete(WebBrowser1, "gas.mcd.com", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then

                WriteToLog("Got to gas.mcd.com", True)
                WriteToLog("Loging on gas.mcd.com", True)

                ' The element ids must exist on the credential page; a missing id gives Nothing
                ' here, and the resulting exception is caught and logged with bAns still False.
                WebBrowser1.Document.GetElementById("UsernameInputTxt").SetAttribute("Value", gsClearViewSUserName)
                WebBrowser1.Document.GetElementById("PasswordInput").SetAttribute("Value", gsClearViewSPassword)
                WebBrowser1.Document.GetElementById("btnSubmit").InvokeMember("click")

                If gsLangage = "English" Then
                    sMessage = "Waiting for Access to Mcd..."
                Else
                    sMessage = "En attente d'Access a Mcd..."
                End If

                WriteToLog("Waiting to see accessmcd", True)
                SetStatus(sMessage)

                ' The last argument differs from the other waits; the page reached after
                ' submitting may be either the inbox host or the prompt, and both are handled
                ' below.
                If WaitForPageToComplete(WebBrowser1, "qssweb", False, giSecondsToWaitForWebPage, "microsoftonline") Then
                    Wait(2)

                    ' When the prompt page is showing, the keep-signed-in box is ticked and the
                    ' idBtn_Back button is clicked before waiting for the launch page.
                    If WebBrowser1.Url.ToString.Contains("microsoftonline") Then
                        SetStatus("Landed on Microsoftonline")
                        WebBrowser1.Document.GetElementById("KmsiCheckboxField").SetAttribute("checked", "checked")
                        WebBrowser1.Document.GetElementById("idBtn_Back").InvokeMember("click")
                    End If

                    If WaitForPageToComplete(WebBrowser1, "atmcd.com", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then

                        ' Scans every element for a matching href and clicks each match, so a page
                        ' with several such links receives several clicks.
                        For Each element As HtmlElement In WebBrowser1.Document.All
                            Dim sURL As String = InternalURL(element)
                            If sURL Is Nothing Then
                            Else
                                If sURL.Contains("https://www.qssweb.com/clearview/mcdsso/mcdsso.aspx") Then
                                    element.InvokeMember("click")
                                End If
                            End If
                        Next

                        Wait(5)

                        If WaitForPageToComplete(WebBrowser1, "qssweb.com", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then
                            WriteToLog("we have reached qssweb.com", True)
                            bAns = True
                        Else
                            WriteToLog("failed to reach qssweb.com", True)

                        End If

                    End If
                End If

            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DoTheSignIn", ex.Message, Erl())
        End Try

        Return bAns

    End Function

    ''' <summary>
    ''' Returns the element's href, or an empty string when reading it throws. Callers therefore
    ''' always get a string and can call Contains on it.
    ''' </summary>
    Private Function InternalURL(ByVal oObject As HtmlElement) As String
        Dim sAns As String = ""
        Try
            sAns = oObject.GetAttribute("href").ToString
        Catch ex As Exception

        End Try

        Return sAns

    End Function

    ''' <summary>
    ''' Counts down one unit per tick and runs a check when it reaches zero. The timer is disabled
    ''' during the check so a slow navigation cannot start another one, and the Finally re-enables
    ''' it on every tick, whatever the outcome.
    ''' </summary>
    Private Sub TimerRefresh_Tick(sender As Object, e As EventArgs) Handles TimerRefresh.Tick
        Try
            miRefreshSeconds -= 1
            lblRefreshSeconds.Text = miRefreshSeconds

            If miRefreshSeconds <= 0 Then

                TimerRefresh.Enabled = False

                ' AlreadySignedIn navigates to the inbox, which keeps the session in use as well
                ' as testing it. The Refresh that follows reloads that page.
                mbLoggedIn = AlreadySignedIn()

                GroupBoxWait.Visible = True

                If gsLangage = "English" Then
                    LabelRefresh.Text = "Refreshing..."
                Else
                    LabelRefresh.Text = "Actualise..."
                End If

                miRefreshSeconds = 60

                WebBrowser1.Refresh()

                TimerRefresh.Enabled = True

            End If

            ' Runs on every tick, not only after a check, so the label colour and frmMain's
            ' session state always reflect the last known result.
            If (mbLoggedIn) Then

                LabelRefresh.BackColor = Color.LightGreen

                If gsLangage = "English" Then
                    LabelRefresh.Text = "Refresh In: "
                Else
                    LabelRefresh.Text = "Actualiser Dans: "
                End If
                If mbHasBeenMinimized = True Then
                Else
                    Me.WindowState = FormWindowState.Minimized
                    mbHasBeenMinimized = True
                End If

                frmMain.SetClearviewSessionState(True)


            Else

                frmMain.SetClearviewSessionState(False)

                ' A lost session brings the window back to Normal so the user can see it; the
                ' countdown display is replaced by "N/A".
                Me.WindowState = FormWindowState.Normal

                LabelRefresh.BackColor = Color.LightPink

                lblRefreshSeconds.Text = "N/A"
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TimerRefresh_Tick", ex.Message, Erl())
        Finally
            TimerRefresh.Enabled = True
            Me.Cursor = Cursors.Default
            GroupBoxWait.Visible = False

        End Try
    End Sub

    ''' <summary>
    ''' Runs the same credential and prompt stages as DoTheSignIn but stops once the launch page
    ''' loads, without following the single-sign-on link. The credentials are filled only when
    ''' mbLoggedIn is False.
    ''' </summary>
    Private Function GetToMcWeb() As Boolean
        Dim bAns As Boolean = False
        Try
            WebBrowser1.Navigate("https://www.mcweb.ca/")

            If WaitForPageToComplete(WebBrowser1, "gas.mcd.com", False, giSecondsToWaitForWebPage, "atmcd.com") Then
                Wait(2)

                WriteToLog("Got to gas.mcd.com", True)
                SetStatus("Got to gas.mcd.com")
                WriteToLog("Loging on gas.mcd.com", True)

                ' Captures account, session and user ids from the page before any form is
                ' submitted; on a page that is not the launch page the labels simply stay "N/A".
                ExtrapolateSessionInfo()

                If mbLoggedIn Then

                Else
                    WebBrowser1.Document.GetElementById("UsernameInputTxt").SetAttribute("Value", gsClearViewSUserName)
                    WebBrowser1.Document.GetElementById("PasswordInput").SetAttribute("Value", gsClearViewSPassword)
                    WebBrowser1.Document.GetElementById("btnSubmit").InvokeMember("click")
                End If

                If gsLangage = "English" Then
                    SetStatus("Waiting for Access to Mcd...", Color.Yellow)
                Else
                    SetStatus("En attente d'Access a Mcd...", Color.Yellow)
                End If

                WriteToLog("Waiting to see accessmcd", True)

                If WaitForPageToComplete(WebBrowser1, "qssweb", False, giSecondsToWaitForWebPage, "microsoftonline") Then
                    Wait(5)

                    If WebBrowser1.Url.ToString.Contains("microsoftonline") Then
                        SetStatus("Landed on Microsoftonline")
                        WebBrowser1.Document.GetElementById("KmsiCheckboxField").SetAttribute("checked", "checked")
                        WebBrowser1.Document.GetElementById("idBtn_Back").InvokeMember("click")
                    End If

                    If WaitForPageToComplete(WebBrowser1, "atmcd.com", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then
                        bAns = True
                    End If

                End If

            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "GetToMcWeb", ex.Message, Erl())
        End Try

        Return bAns

    End Function

    ''' <summary>
    ''' Skips the navigation when the browser is already on the launch page. It then clicks the
    ''' single-sign-on link, waits for the ClearView path and finally opens the inbox, returning
    ''' True only if all three waits succeed.
    ''' </summary>
    Private Function GetToClearViewFromMcWeb() As Boolean
        Dim bAns As Boolean = False
        Try

            If WebBrowser1.Url.ToString.Contains("atmcd.com") Then
            Else
                WebBrowser1.Navigate("https://www.atmcd.com/")
            End If


            If WaitForPageToComplete(WebBrowser1, "atmcd.com", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then

                For Each element As HtmlElement In WebBrowser1.Document.All
                    Dim sURL As String = InternalURL(element)
                    If sURL Is Nothing Then
                    Else
                        If sURL.Contains("https://www.qssweb.com/clearview/mcdsso/mcdsso.aspx") Then
                            element.InvokeMember("click")
                        End If
                    End If
                Next


                If WaitForPageToComplete(WebBrowser1, "qssweb.com/clearview", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then

                    WebBrowser1.Navigate("https://www.qssweb.com/clearview/inbox/inbox.aspx")

                    If WaitForPageToComplete(WebBrowser1, "www.qssweb.com/clearview/inbox", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then
                        bAns = True
                    End If

                End If

            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "GetToClearViewFromMcWeb", ex.Message, Erl())

        End Try

        Return bAns

    End Function

    Private Sub cmdClearSession_Click(sender As Object, e As EventArgs) Handles cmdClearSession.Click
        ClearAllSessions()

    End Sub

    ''' <summary>
    ''' The Finally resets the cursor even when clearing one domain throws, in which case the
    ''' remaining domains in the list are skipped.
    ''' </summary>
    Private Sub ClearAllSessions()
        Try
            Me.Cursor = Cursors.WaitCursor

            clearBrowserSession("qssweb.com", WebBrowser1)
            clearBrowserSession("qssweb.ca", WebBrowser1)
            clearBrowserSession("accessmcd.com", WebBrowser1)
            clearBrowserSession("atmcd.ca", WebBrowser1)
            clearBrowserSession("atmcd.com", WebBrowser1)
            clearBrowserSession("mcd.com", WebBrowser1)

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ClearAllSessions", ex.Message, Erl())
        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    Private Sub ExtrapolateSessionInfo()
        Try
            ' The labels are reset first, so a failed parse leaves "N/A" in whichever fields were
            ' not reached.
            lblAccountName.Text = "N/A"
            lblSessionID.Text = "N/A"
            lblUserID.Text = "N/A"

            If WebBrowser1.Url.ToString.Contains("atmcd.com") Then
                Dim sHTML As String = WebBrowser1.Document.Body.InnerHtml.ToString()

                'first accountName
                Dim lStartIndex As Long = InStr(sHTML, "accountName:")
                ' InStr is 1-based and Substring is 0-based, so the 1-based quote position is the
                ' 0-based index of the first character inside the quotes. For accountName: "Bob",
                ' the quotes are at 14 and 18, giving end = 17 and Substring(14, 3) = "Bob". A
                ' missing closing quote makes the length negative, so Substring throws and the
                ' error is logged.
                lStartIndex = InStr(lStartIndex + 1, sHTML, """", vbTextCompare)
                Dim lEndIndex As Long = InStr(lStartIndex + 1, sHTML, """", vbTextCompare) - 1
                lblAccountName.Text = sHTML.Substring(lStartIndex, lEndIndex - lStartIndex)

                lStartIndex = InStr(sHTML, "sessionId:")
                lStartIndex = InStr(lStartIndex + 1, sHTML, """", vbTextCompare)
                lEndIndex = InStr(lStartIndex + 1, sHTML, """", vbTextCompare) - 1
                lblSessionID.Text = sHTML.Substring(lStartIndex, lEndIndex - lStartIndex)

                lStartIndex = InStr(sHTML, "userId:")
                lStartIndex = InStr(lStartIndex + 1, sHTML, """", vbTextCompare)
                lEndIndex = InStr(lStartIndex + 1, sHTML, """", vbTextCompare) - 1
                lblUserID.Text = sHTML.Substring(lStartIndex, lEndIndex - lStartIndex)

                If Not lblAccountName.Text = "N/A" And Not lblUserID.Text = "N/A" Then

                End If

            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ExtrapolateSessionInfo", ex.Message, Erl())

        End Try

    End Sub

    ''' <summary>
    ''' Toggling is allowed only while logged in. Otherwise the timer is forced off and the status
    ''' turns pink, so auto-refresh cannot be started without a session.
    ''' </summary>
    Private Sub cmdEnableAutoRefresh_Click(sender As Object, e As EventArgs) Handles cmdEnableAutoRefresh.Click
        If mbLoggedIn Then
            If TimerRefresh.Enabled Then
                TimerRefresh.Enabled = False
                lblRefreshSeconds.Text = "N/A"
            Else
                TimerRefresh.Enabled = True
                lblRefreshSeconds.Text = miRefreshSeconds
            End If
        Else
            TimerRefresh.Enabled = False
            lblRefreshSeconds.Text = "N/A"
            If gsLangage = "English" Then
                SetStatus("Not Logged in Clearview", Color.LightPink)
            Else
                SetStatus("Pas dans Session Clearview", Color.LightPink)
            End If

        End If
    End Sub

    Private Sub frmClearviewSession_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormPosition(Me)
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' Tag holds the URL of the last completed document and is emptied in
        ' WebBrowser1_Navigating, so an empty Tag means a navigation is still pending.
        WebBrowser1.Tag = WebBrowser1.Url.ToString()
        txtURL.Text = WebBrowser1.Tag
        If WebBrowser1.Tag.ToString.Contains("www.qssweb.com/clearview") Then
        End If


        If WebBrowser1.Document IsNot Nothing Then
            ' Each completed load has a new Document, so the click handler is attached again for
            ' every page; this is what lets Web_DocClicked record link targets.
            AddHandler WebBrowser1.Document.Click, AddressOf Web_DocClicked
        End If

    End Sub

    Private Sub WebBrowser1_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating

        WebBrowser1.Tag = ""
    End Sub

    Private Sub WebBrowser1_NewWindow(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
        ' Pop-up windows are always suppressed. The last link clicked is opened in this control
        ' instead, or, if no link has been recorded yet, the single-sign-on sign-in runs here.
        e.Cancel = True
        If newurl <> "" Then

            ' Late-bound call of Navigate on the browser that raised the event.
            CallByName(sender, "Navigate", vbMethod, newurl)
        Else
            LogInQSSWeb()

        End If
    End Sub

    ''' <summary>
    ''' Opens the single-sign-on page directly and fills the same credential fields used elsewhere,
    ''' then handles the optional prompt. It returns True only when the launch page finishes
    ''' loading.
    ''' </summary>
    Private Function LogInQSSWeb() As Boolean
        Dim bAns As Boolean = False

        Try

            WebBrowser1.Navigate("https://www.qssweb.com/clearview/mcdsso/mcdsso.aspx")
            Wait(3)

            WebBrowser1.Document.GetElementById("UsernameInputTxt").SetAttribute("Value", gsClearViewSUserName)
            WebBrowser1.Document.GetElementById("PasswordInput").SetAttribute("Value", gsClearViewSPassword)
            WebBrowser1.Document.GetElementById("btnSubmit").InvokeMember("click")

            If gsLangage = "English" Then
                SetStatus("Waiting for Access to Mcd...", Color.Yellow)
            Else
                SetStatus("En attente d'Access a Mcd...", Color.Yellow)
            End If

            WriteToLog("Waiting to see accessmcd", True)

            If WaitForPageToComplete(WebBrowser1, "qssweb", False, giSecondsToWaitForWebPage, "microsoftonline") Then
                Wait(5)

                If WebBrowser1.Url.ToString.Contains("microsoftonline") Then
                    SetStatus("Landed on Microsoftonline")
                    WebBrowser1.Document.GetElementById("KmsiCheckboxField").SetAttribute("checked", "checked")
                    WebBrowser1.Document.GetElementById("idBtn_Back").InvokeMember("click")
                End If

                If WaitForPageToComplete(WebBrowser1, "atmcd.com", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then
                    bAns = True
                End If

            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LogInQSSWeb", ex.Message, Erl())

        End Try

        Return bAns

    End Function

    ''' <summary>
    ''' Last href captured by Web_DocClicked. It is never cleared, so a later pop-up reuses the most
    ''' recent link even if that click was on another page.
    ''' </summary>
    Private newurl As String

    Public Sub Web_DocClicked(sender As Object, e As HtmlElementEventArgs)

        Try
            Dim element As HtmlElement

            element = WebBrowser1.Document.ActiveElement

            ' Only anchor elements update newurl; clicks on anything else leave the previous value
            ' in place.
            If (element.OuterHtml.StartsWith("<A ")) Then
                ' Figuring out the URL
                newurl = element.GetAttribute("href")

            End If

        Catch ex As Exception
            ' Errors here are shown to the user rather than logged.
            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Acts on whichever page is current and recurses after each submit, so one call can walk
    ''' several pages. The URL checks are separate Ifs, so a navigation started by an earlier branch
    ''' can be picked up by a later one in the same pass.
    ''' </summary>
    Private Sub GetToTheNextPage()
        Try
            GroupBoxWait.Visible = True


            Wait(1)

            ' An error marker in the URL means the flow failed: cookies are cleared and the run
            ' restarts from the launch page.
            If WebBrowser1.Url.ToString.ToUpper.Contains("&ERRORMSG=") Then
                ClearAllSessions()
                Wait(2)
                WebBrowser1.Navigate("https://www.atmcd.com/")
            End If

            If WebBrowser1.Url.ToString.ToUpper.Contains("ABOUT:BLANK") Then
                WebBrowser1.Navigate("https://www.atmcd.com/")
            End If


            If WebBrowser1.Url.ToString.ToUpper.Contains("GAS.MCD.COM") Then

                If MyControlExists(WebBrowser1, "UsernameInputTxtManagers") And MyControlExists(WebBrowser1, "PasswordInputManagers") Then

                    ' If the password field already holds the stored password, the form is only
                    ' submitted; otherwise both fields are filled before submitting and the method
                    ' recurses once the page loads.
                    If gsClearViewSPassword = WebBrowser1.Document.GetElementById("PasswordInputManagers").GetAttribute("Value").ToString Then

                        Wait(5)

                        ' SendKeys goes to whichever window has focus. The form is brought to the
                        ' front and the password field focused first so that Enter submits this
                        ' form.
                        frmMain.BringToFront()
                        Me.BringToFront()

                        WebBrowser1.Focus()

                        WebBrowser1.Document.GetElementById("PasswordInputManagers").Focus()

                        Wait(1)

                        My.Computer.Keyboard.SendKeys("{ENTER}")

                    Else
                        GroupBoxWait.Visible = True
                        GroupBoxEnterMFA.Visible = False
                        WebBrowser1.Document.GetElementById("UsernameInputTxtManagers").SetAttribute("Value", gsClearViewSUserName)
                        WebBrowser1.Document.GetElementById("PasswordInputManagers").SetAttribute("Value", gsClearViewSPassword)

                        frmMain.BringToFront()
                        Me.BringToFront()

                        WebBrowser1.Focus()

                        WebBrowser1.Document.GetElementById("PasswordInputManagers").Focus()

                        Wait(1)

                        My.Computer.Keyboard.SendKeys("{ENTER}")

                        If WaitForPageToComplete(WebBrowser1, "gas.mcd.com", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then
                            Wait(5)

                            GetToTheNextPage()
                        End If

                    End If

                End If

                ' The MFA page is recognised by a code or pin field together with continueButton.
                If (MyControlExists(WebBrowser1, "code") Or MyControlExists(WebBrowser1, "pin")) And MyControlExists(WebBrowser1, "continueButton") Then

                    If mbSeenMFAPage Then
                        GroupBoxEnterMFA.Visible = True
                        Wait(1)
                    Else
                        mbSeenMFAPage = True

                        Dim sMFA As String = ""
                        Dim sRow As String = ""
                        Dim sLoginText As String = WebBrowser1.Document.GetElementById("loginForm").InnerText
                        If Not sLoginText = "" Then

                            ' The row is the text after "#" up to the next space. For "Row #B3
                            ' please", "#" is at 5 and the space at 8, so Substring(5, 3) = "B3 "
                            ' and trimming gives "B3".
                            Dim lPoundPos As Integer = InStr(sLoginText, "#")
                            If lPoundPos > 0 Then
                                Dim lSpacePos As Integer = InStr(lPoundPos + 2, sLoginText, " ")
                                sRow = sLoginText.Substring(lPoundPos, lSpacePos - lPoundPos).Trim

                            End If

                        End If
                        If Not sRow = "" Then

                            sMFA = GetMyMFA(sRow, 0)
                        End If

                        ' A result of eight zeros is treated as no code: nothing is typed, and the
                        ' recursion below then finds the page again and shows GroupBoxEnterMFA for
                        ' manual entry.
                        If sMFA <> "00000000" Then
                            lblMfaRow.Text = sRow
                            lblMfaCode.Text = sMFA

                            WebBrowser1.Document.GetElementById("code").SetAttribute("Value", sMFA)
                            WebBrowser1.Document.GetElementById("continueButton").InvokeMember("click")

                            GroupBoxEnterMFA.Visible = True
                            Wait(3)
                        End If

                        GetToTheNextPage()
                    End If
                End If
            End If

            If WebBrowser1.Url.ToString.ToUpper.Contains("LOGIN.MICROSOFT") Then
                GroupBoxEnterMFA.Visible = False

                ' Only the stay-signed-in prompt has both of these ids. Clicking idBtn_Back there
                ' leads back to the launch page, where the recursion continues.
                If MyControlExists(WebBrowser1, "displayName") And MyControlExists(WebBrowser1, "KmsiCheckboxField") Then

                    WebBrowser1.Document.GetElementById("idBtn_Back").InvokeMember("click")
                    Wait(5)

                    If WaitForPageToComplete(WebBrowser1, "atmcd.com", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then
                        GetToTheNextPage()
                    End If


                End If

            End If

            If WebBrowser1.Url.ToString.ToUpper.Contains("ATMCD.COM") Then
                GroupBoxEnterMFA.Visible = False

                ExtrapolateSessionInfo()

                ' The single-sign-on link is followed only once the launch page text mentions
                ' Clearview, which shows that the signed-in page has rendered.
                If MyOuterTextExists(WebBrowser1, "Clearview") Then
                    Wait(3)

                    WebBrowser1.Navigate("https://www.qssweb.com/clearview/mcdsso/mcdsso.aspx")
                    If WaitForPageToComplete(WebBrowser1, "qssweb.com/clearview", False, giSecondsToWaitForWebPage, "YGFRE#@WSFG*IKH&&") Then
                        If Me.lblSessionID.Text.Length > 10 Then
                        End If

                    End If

                End If

            End If
            If WebBrowser1.Url.ToString.ToUpper.Contains("INBOX.ASPX") Then
                SetStatus("All Done.")
                GroupBoxEnterMFA.Visible = False
                ' Reaching the inbox is confirmed with AlreadySignedIn, which also sets the state
                ' read by the refresh timer.
                mbLoggedIn = AlreadySignedIn()

            End If

            If WebBrowser1.Url.ToString.ToUpper.Contains("www.qssweb.com/clearview") Then
                WebBrowser1.Navigate("https://www.qssweb.com/clearview/mcdsso/mcdsso.aspx")
            End If


        Catch ex As Exception
            WriteToErrorLog(msModuleName, "GetToTheProperPage", ex.Message, Erl())
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Resumes the automatic flow after the user has dealt with the MFA page by hand.
    ''' </summary>
    Private Sub cmdContinueFromMFA_Click(sender As Object, e As EventArgs) Handles cmdContinueFromMFA.Click
        Try

            GroupBoxEnterMFA.Visible = False
            GetToTheNextPage()

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdContinueFromMFA_Click", ex.Message, Erl())

        End Try

    End Sub

    Private Sub cmdConnectManually_Click(sender As Object, e As EventArgs) Handles cmdConnectManually.Click
        WebBrowser1.Navigate("https://www.atmcd.com/")


    End Sub

    Private Sub cmdGo_Click(sender As Object, e As EventArgs) Handles cmdGo.Click
        WebBrowser1.Navigate(txtURL.Text)
    End Sub


    Private Sub cmdSession_Click(sender As Object, e As EventArgs) Handles cmdSession.Click
        If TextBox1.Visible Then
            TextBox1.Visible = False
        Else
            TextBox1.Visible = True
            ' The HTML is captured once, when the box is shown, and is not updated as the browser
            ' navigates.
            TextBox1.Text = WebBrowser1.Document.Body.InnerHtml.ToString()

        End If

    End Sub

End Class
