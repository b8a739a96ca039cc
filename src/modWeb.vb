' Drives a WinForms WebBrowser from code: ends the WinINet session before renavigating, waits for
' a page, element or flag by polling with Application.DoEvents and Wait until a time limit passes,
' finds elements by id or text, clicks elements whose text contains a string, and sets a per-user
' browser emulation registry value. DoEvents lets navigation and event handlers run between
' checks, so the waits succeed only through what those handlers change in the meantime.
Imports System.Runtime.InteropServices

Module modWeb
    ' https://stackoverflow.com/questions/3781121/deleting-internet-explorer-cache-programmatically

    Private msModuleName As String = "modWeb"

    Private Const INTERNET_OPTION_END_BROWSER_SESSION As Integer = 42

    <DllImport("wininet.dll", SetLastError:=True)>
    Private Function InternetSetOption(ByVal hInternet As IntPtr, ByVal dwOption As Integer, ByVal lpBuffer As IntPtr, ByVal lpdwBufferLength As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Passing the end-session option with a null handle and no buffer ends the process's WinINet
    ''' session, dropping session cookies, before the page is reloaded; errors are logged under the
    ''' name cmdClearCache_Click.
    ''' </summary>
    Public Sub clearBrowserSession(ByVal url As String, ByVal browser As WebBrowser)
        Try
            SetStatus("Clearing browser session")
            InternetSetOption(IntPtr.Zero, INTERNET_OPTION_END_BROWSER_SESSION, IntPtr.Zero, 0)
            browser.Document.Window.Navigate(url)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdClearCache_Click", ex.Message, Erl)
        End Try
    End Sub

    ''' <summary>
    ''' Succeeds when the browser's Tag equals sUrlToWaitFor (WholeString) or contains it ignoring
    ''' case, or, when SecondaryPageToLookFor differs from its default, when the current Url
    ''' contains that text. A Tag match adds a two-second Wait, while a secondary match returns at
    ''' once. MyBrowser is late-bound, so any object with Tag and Url properties works.
    ''' </summary>
    Public Function WaitForPageToComplete(ByRef MyBrowser As Object, ByVal sUrlToWaitFor As String, ByVal WholeString As Boolean, Optional ByVal iSecondsToWait As Integer = 10, Optional ByVal SecondaryPageToLookFor As String = "YGFRE#@WSFG*IKH&&") As Boolean
        WaitForPageToComplete = False
        Try
            Dim tStartTime = Now
            Application.DoEvents()
            If WholeString Then
                While Not MyBrowser.Tag = sUrlToWaitFor
                    Application.DoEvents()
                    If SecondaryPageToLookFor <> "YGFRE#@WSFG*IKH&&" Then
                        If MyBrowser.Url IsNot Nothing Then
                            If MyBrowser.Url.ToString.ToUpper.Contains(SecondaryPageToLookFor.ToUpper) Then
                                WaitForPageToComplete = True
                                Exit Function
                            End If
                        End If
                    End If
                    ' DateDiff counts whole second boundaries and the test is strict, so with the
                    ' default of 10 the loop gives up once 11 boundaries have passed.
                    If DateDiff(DateInterval.Second, tStartTime, Now) > iSecondsToWait Then
                        WaitForPageToComplete = False
                        Exit Function
                    End If
                End While
            Else
                While Not MyBrowser.Tag.ToString.ToUpper.Contains(sUrlToWaitFor.ToUpper)
                    Application.DoEvents()
                    If SecondaryPageToLookFor <> "YGFRE#@WSFG*IKH&&" Then
                        If MyBrowser.Url IsNot Nothing Then
                            If MyBrowser.Url.ToString.ToUpper.Contains(SecondaryPageToLookFor.ToUpper) Then
                                WaitForPageToComplete = True
                                Exit Function
                            End If
                        End If
                    End If
                    If DateDiff(DateInterval.Second, tStartTime, Now) > iSecondsToWait Then
                        WaitForPageToComplete = False
                        Exit Function
                    End If

                End While
            End If
            WaitForPageToComplete = True
            Wait(2)
            Application.DoEvents()
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "WaitForPageToComplete", ex.Message, Erl)
        End Try
    End Function

    ''' <summary>
    ''' Polls every second for an element with this id and gives up after more than 10 seconds; the
    ''' timeout check runs before each lookup, and exceptions from Wait are not caught here.
    ''' </summary>
    Public Function WaitToSeeControlOnPage(ByRef MyBrowser As WebBrowser, ByVal sNameOfControl As String) As Boolean
        WaitToSeeControlOnPage = False
        Dim dStartTime As Date = Now
        Application.DoEvents()
        Dim bAnswer As Boolean = False
        Do While bAnswer = False
            Wait(1)
            If DateDiff(DateInterval.Second, dStartTime, Now) > 10 Then
                WaitToSeeControlOnPage = False
                Exit Do
            End If
            If MyControlExists(MyBrowser, sNameOfControl) Then
                WaitToSeeControlOnPage = True
                Exit Function
            Else
            End If
            Application.DoEvents()
        Loop
    End Function

    ''' <summary>
    ''' GetElementById returns Nothing for a missing id, so reading Id throws and the Catch reports
    ''' False; a page with no Document is reported the same way.
    ''' </summary>
    Public Function MyControlExists(ByRef MyWebBrowser As WebBrowser, ByVal sControlName As String) As Boolean
        Try
            Dim sTest = MyWebBrowser.Document.GetElementById(sControlName).Id
            MyControlExists = True
        Catch ex As Exception
            MyControlExists = False
        End Try
    End Function

    ''' <summary>
    ''' Compares the whole text, trimmed and case-insensitive, against every element in the
    ''' document; the first match returns True.
    ''' </summary>
    Public Function MyOuterTextExists(ByRef MyWebBrowser As WebBrowser, ByVal sOuterText As String) As Boolean
        Try
            For Each Itm As HtmlElement In MyWebBrowser.Document.All
                If Itm.OuterText Is Nothing Then
                Else
                    If Itm.OuterText.ToUpper.Trim = sOuterText.ToUpper.Trim Then
                        MyOuterTextExists = True
                        Exit Function
                    End If
                End If
            Next
            MyOuterTextExists = False
        Catch ex As Exception
            MyOuterTextExists = False
        End Try
    End Function

    ''' <summary>
    ''' The result of ClickMySubItems is discarded, so the return value reflects only matches in
    ''' this Document.All loop; Debug.Print output appears only in debug builds.
    ''' </summary>
    Public Function ClickMyLink(ByRef MyWebBrowser As WebBrowser, ByVal TextOnLink As String) As Boolean
        ClickMyLink = False
        Try
            For Each element As HtmlElement In MyWebBrowser.Document.All
                Debug.Print("ID: " + element.Id + ", Text: " + element.InnerHtml)
                ' The contains test is case-sensitive. Every match is clicked, not only the first,
                ' and an ancestor whose text contains the link text also counts. An element with no
                ' text (Nothing) does not match.
                If If(element.OuterText, "").Contains(TextOnLink) Then
                    element.InvokeMember("click")
                    ClickMyLink = True
                Else
                    If ClickMySubItems(element, TextOnLink) Then

                    End If
                End If
            Next

        Catch ex As Exception
            Debug.Print(ex.Message)
            ClickMyLink = False
        End Try
    End Function

    ''' <summary>
    ''' Walks the children depth first: a matching child is clicked and not descended into, while
    ''' the others are searched recursively. Returns True only when a direct child matched, and an
    ''' exception returns False even after clicks already made.
    ''' </summary>
    Public Function ClickMySubItems(ByVal ParentElement As HtmlElement, ByVal TextOnLink As String) As Boolean
        ClickMySubItems = False
        Try
            For Each ChildElement As HtmlElement In ParentElement.Children
                Debug.Print("ID: " + ChildElement.Id + ", Text: " + ChildElement.InnerHtml)
                If If(ChildElement.OuterText, "").Contains(TextOnLink) Then
                    ChildElement.InvokeMember("click")
                    ClickMySubItems = True
                Else
                    If ClickMySubItems(ChildElement, TextOnLink) Then
                    End If
                End If
            Next

        Catch ex As Exception
            Debug.Print(ex.Message)
            ClickMySubItems = False
        End Try
    End Function

    ''' <summary>
    ''' Rechecks MyBoolean once per Wait(1) until it is True or more than TimeOut seconds pass. A
    ''' variable or field passed ByRef is read live, so handlers that run during Wait and DoEvents
    ''' can set it; a property argument is copied in and would not change inside the loop.
    ''' </summary>
    Public Function WaitForBooleanToTurnTrue(ByRef MyBoolean As Boolean, Optional ByVal TimeOut As Integer = 10) As Boolean
        WaitForBooleanToTurnTrue = False
        Try
            Dim dStartTime As Date = Now
            Application.DoEvents()
            Dim bAnswer As Boolean = False
            Do While bAnswer = False
                Wait(1)
                If DateDiff(DateInterval.Second, dStartTime, Now) > TimeOut Then
                    WaitForBooleanToTurnTrue = False
                    Exit Do
                End If
                If MyBoolean = True Then
                    WaitForBooleanToTurnTrue = True
                    Exit Function
                Else

                End If
                Application.DoEvents()
            Loop
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "WaitForBooleanToTurnTrue", ex.Message, Erl)
        End Try
    End Function

    ''' <summary>
    ''' Writes a DWord named after this executable under the per-user FEATURE_BROWSER_EMULATION key,
    ''' which sets the rendering mode that WebBrowser controls in this process use; returns True
    ''' once the write succeeds and logs failures.
    ''' </summary>
    Public Function SetRegistryToEmulateEdge() As Boolean
        SetRegistryToEmulateEdge = False
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION",
            My.Application.Info.AssemblyName & ".exe", "00011000", Microsoft.Win32.RegistryValueKind.DWord)
            SetRegistryToEmulateEdge = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SetRegistryToEmulateEdge", ex.Message, Erl)
        End Try

    End Function

End Module
