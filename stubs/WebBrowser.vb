' Stand-in for the Internet Explorer engine behind System.Windows.Forms.WebBrowser, which Mono lacks
' (there Document stays Nothing). Declared in Global.System.Windows.Forms, so the program's forms use
' these types unchanged: WebBrowser, HtmlDocument, HtmlElement, HtmlElementCollection, HtmlWindow and
' the event arguments they raise, with only the members the program calls.
' Pages are fetched over HTTP with one cookie jar for the whole process and parsed by HtmlAgilityPack.
' The environment variable GARNEREN_WEB_SERVER (e.g. http://127.0.0.1:8090) names the stand-in web
' server (stubs/StandInServer): every http(s) address is fetched from it, the public host going in the
' X-Forwarded-Host header, while Url keeps the public address. Without it no page is fetched.
Imports System.ComponentModel
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports Hap = HtmlAgilityPack

Namespace Global.System.Windows.Forms

    Public Delegate Sub WebBrowserNavigatingEventHandler(sender As Object, e As WebBrowserNavigatingEventArgs)
    Public Delegate Sub WebBrowserNavigatedEventHandler(sender As Object, e As WebBrowserNavigatedEventArgs)
    Public Delegate Sub WebBrowserDocumentCompletedEventHandler(sender As Object, e As WebBrowserDocumentCompletedEventArgs)
    Public Delegate Sub HtmlElementEventHandler(sender As Object, e As HtmlElementEventArgs)

    Public Class WebBrowserNavigatingEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property Url As Uri
        Public ReadOnly Property TargetFrameName As String
        Public Sub New(url As Uri, targetFrameName As String)
            Me.Url = url
            Me.TargetFrameName = targetFrameName
        End Sub
    End Class

    Public Class WebBrowserNavigatedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Url As Uri
        Public Sub New(url As Uri)
            Me.Url = url
        End Sub
    End Class

    Public Class WebBrowserDocumentCompletedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Url As Uri
        Public Sub New(url As Uri)
            Me.Url = url
        End Sub
    End Class

    Public NotInheritable Class HtmlElementEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Navigate raises Navigating, fetches the page (following redirects, Url ending on the final public
    ''' address) and puts the new Document in place before it returns; Navigated and DocumentCompleted
    ''' follow from the message loop, as IE raises them after Navigate has returned.
    ''' </summary>
    Public Class WebBrowser
        Inherits Control

        ''' <summary>The one cookie jar of the process, keyed by the public addresses.</summary>
        Public Shared ReadOnly Cookies As New CookieContainer

        Public Event Navigating As WebBrowserNavigatingEventHandler
        Public Event Navigated As WebBrowserNavigatedEventHandler
        Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler
        ''' <summary>
        ''' Nothing in this stub raises NewWindow, so its handlers never run; the real control
        ''' raises it before a page opens a new window.
        ''' </summary>
        Public Event NewWindow As CancelEventHandler

        ''' <summary>
        ''' Only stored: no page script runs in this stub, so the setting changes nothing, where the
        ''' real control uses it to keep script error dialogs from showing.
        ''' </summary>
        Public Property ScriptErrorsSuppressed As Boolean

        Private moUrl As Uri
        Private moDocument As HtmlDocument
        Private mbEventsPending As Boolean
        Private WithEvents moEventTimer As New Timer With {.Interval = 10}

        Public Sub New()
            SetStyle(ControlStyles.Selectable, True)
            BackColor = Drawing.Color.White
        End Sub

        Public Property Url As Uri
            Get
                Return moUrl
            End Get
            Set(value As Uri)
                Navigate(value)
            End Set
        End Property

        Public ReadOnly Property Document As HtmlDocument
            Get
                Return moDocument
            End Get
        End Property

        Public Sub Navigate(urlString As String)
            Dim oUri As Uri = Nothing
            If Not Uri.TryCreate(urlString, UriKind.Absolute, oUri) OrElse (oUri.IsFile AndAlso Not urlString.Contains(":")) Then
                oUri = New Uri("http://" & urlString)
            End If
            Go(oUri, "GET", Nothing)
        End Sub

        Public Sub Navigate(url As Uri)
            Go(url, "GET", Nothing)
        End Sub

        Public Sub [Stop]()
            ' The page is already fetched by the time Navigate returns, so Stop here only drops
            ' the Navigated and DocumentCompleted events still waiting on the timer; the real
            ' control halts the download itself.
            mbEventsPending = False
            moEventTimer.Stop()
        End Sub

        ''' <summary>Reloads the page in place; like IE, raises no navigation events.</summary>
        Public Overrides Sub Refresh()
            If moUrl IsNot Nothing Then
                Dim oUri As Uri = moUrl
                Dim sHtml As String = Fetch(oUri, "GET", Nothing)
                moUrl = oUri
                moDocument = New HtmlDocument(Me, oUri, sHtml)
            End If
            MyBase.Refresh()
        End Sub

        Friend Sub Go(oUri As Uri, sMethod As String, sBody As String)
            Dim e As New WebBrowserNavigatingEventArgs(oUri, "")
            RaiseEvent Navigating(Me, e)
            If e.Cancel Then Return
            Dim sHtml As String = Fetch(oUri, sMethod, sBody)
            moUrl = oUri
            moDocument = New HtmlDocument(Me, oUri, sHtml)
            mbEventsPending = True
            moEventTimer.Stop()
            moEventTimer.Start()
            Invalidate()
        End Sub

        Private Sub moEventTimer_Tick(sender As Object, e As EventArgs) Handles moEventTimer.Tick
            moEventTimer.Stop()
            If Not mbEventsPending Then Return
            mbEventsPending = False
            RaiseEvent Navigated(Me, New WebBrowserNavigatedEventArgs(moUrl))
            RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(moUrl))
        End Sub

        ''' <summary>
        ''' Fetches a public address from the stand-in server and returns the page; oUri ends on the
        ''' public address of the last redirect. about: and other schemes give an empty page.
        ''' </summary>
        Private Shared Function Fetch(ByRef oUri As Uri, sMethod As String, sBody As String) As String
            If oUri.Scheme <> Uri.UriSchemeHttp AndAlso oUri.Scheme <> Uri.UriSchemeHttps Then Return ""
            Dim sServer As String = Environment.GetEnvironmentVariable("GARNEREN_WEB_SERVER")
            If String.IsNullOrEmpty(sServer) Then Return ErrorPage("GARNEREN_WEB_SERVER names no stand-in web server.")
            Try
                For iHop As Integer = 1 To 20
                    Dim oRequest As HttpWebRequest = CType(WebRequest.Create(sServer.TrimEnd("/"c) & oUri.PathAndQuery), HttpWebRequest)
                    oRequest.Proxy = Nothing
                    oRequest.AllowAutoRedirect = False
                    oRequest.Method = sMethod
                    oRequest.Headers("X-Forwarded-Host") = oUri.Authority
                    oRequest.Headers("X-Forwarded-Proto") = oUri.Scheme
                    Dim sCookies As String = Cookies.GetCookieHeader(oUri)
                    If sCookies <> "" Then oRequest.Headers(HttpRequestHeader.Cookie) = sCookies
                    If sMethod = "POST" Then
                        Dim aBody() As Byte = Encoding.UTF8.GetBytes(If(sBody, ""))
                        oRequest.ContentType = "application/x-www-form-urlencoded"
                        oRequest.ContentLength = aBody.Length
                        Using s As IO.Stream = oRequest.GetRequestStream()
                            s.Write(aBody, 0, aBody.Length)
                        End Using
                    End If
                    Dim oResponse As HttpWebResponse
                    Try
                        oResponse = CType(oRequest.GetResponse(), HttpWebResponse)
                    Catch ex As WebException When ex.Response IsNot Nothing
                        oResponse = CType(ex.Response, HttpWebResponse)
                    End Try
                    Using oResponse
                        Dim sSetCookie As String = oResponse.Headers("Set-Cookie")
                        If Not String.IsNullOrEmpty(sSetCookie) Then Cookies.SetCookies(oUri, sSetCookie)
                        Dim iStatus As Integer = CInt(oResponse.StatusCode)
                        Dim sLocation As String = oResponse.Headers("Location")
                        If iStatus >= 300 AndAlso iStatus < 400 AndAlso Not String.IsNullOrEmpty(sLocation) Then
                            oUri = New Uri(oUri, sLocation)
                            If iStatus <> 307 AndAlso iStatus <> 308 Then sMethod = "GET" : sBody = Nothing
                        Else
                            Using r As New IO.StreamReader(oResponse.GetResponseStream(), Encoding.UTF8)
                                Return r.ReadToEnd()
                            End Using
                        End If
                    End Using
                Next
                Return ErrorPage("Too many redirects.")
            Catch ex As Exception
                Return ErrorPage(ex.Message)
            End Try
        End Function

        Private Shared Function ErrorPage(sMessage As String) As String
            Return "<html><head><title>Cannot display the page</title></head><body><h1>This page can't be displayed</h1><p>" & WebUtility.HtmlEncode(sMessage) & "</p></body></html>"
        End Function

        ' Keys reach the page as a person's would: Tab and Shift+Tab move between its fields, buttons and
        ' links, typed characters and Backspace edit the focused field, Enter submits the field's form
        ' or clicks the focused button or link, Space ticks a box. Enter from SendKeys takes this path.
        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Return keyData = Keys.Enter OrElse keyData = Keys.Tab OrElse keyData = (Keys.Tab Or Keys.Shift) OrElse MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If moDocument Is Nothing Then Return
            If e.KeyCode = Keys.Enter Then
                moDocument.EnterPressed()
            ElseIf e.KeyCode = Keys.Tab Then
                moDocument.MoveFocus(e.Shift)
            End If
            Invalidate()
        End Sub

        Protected Overrides Function IsInputChar(charCode As Char) As Boolean
            Return True
        End Function

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If moDocument IsNot Nothing Then moDocument.Type(e.KeyChar)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
        End Sub

        ' The page shows as its address and text, its fields as [value] and the focused one marked ">".
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If moDocument IsNot Nothing Then
                TextRenderer.DrawText(e.Graphics, moUrl.ToString & vbCrLf & vbCrLf & moDocument.ScreenText(), Font, ClientRectangle, ForeColor, TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix)
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then moEventTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public NotInheritable Class HtmlWindow
        Private ReadOnly moBrowser As WebBrowser
        Friend Sub New(oBrowser As WebBrowser)
            moBrowser = oBrowser
        End Sub
        Public Sub Navigate(urlString As String)
            moBrowser.Navigate(urlString)
        End Sub
        Public Sub Navigate(url As Uri)
            moBrowser.Navigate(url)
        End Sub
    End Class

    Public NotInheritable Class HtmlDocument
        Friend ReadOnly Browser As WebBrowser
        Friend ReadOnly BaseUri As Uri
        Friend ReadOnly Dom As New Hap.HtmlDocument
        Private moFocused As Hap.HtmlNode

        ' Never raised: the stand-in runs no page script and no mouse reaches the page.
        Public Event Click As HtmlElementEventHandler

        Shared Sub New()
            ' Parse forms and options as containers, as IE does.
            Hap.HtmlNode.ElementsFlags.Remove("form")
            Hap.HtmlNode.ElementsFlags.Remove("option")
        End Sub

        Friend Sub New(oBrowser As WebBrowser, oUri As Uri, sHtml As String)
            Browser = oBrowser
            BaseUri = oUri
            Dom.LoadHtml(sHtml)
            If Dom.DocumentNode.SelectSingleNode("//body") Is Nothing Then
                Dom.LoadHtml("<html><head></head><body>" & sHtml & "</body></html>")
            End If
        End Sub

        Public ReadOnly Property Body As HtmlElement
            Get
                Return New HtmlElement(Me, Dom.DocumentNode.SelectSingleNode("//body"))
            End Get
        End Property

        Public ReadOnly Property All As HtmlElementCollection
            Get
                Return New HtmlElementCollection(Me, Dom.DocumentNode.Descendants())
            End Get
        End Property

        Public ReadOnly Property Window As HtmlWindow
            Get
                Return New HtmlWindow(Browser)
            End Get
        End Property

        ''' <summary>The element given focus by HtmlElement.Focus, else the body.</summary>
        Public ReadOnly Property ActiveElement As HtmlElement
            Get
                Return If(moFocused Is Nothing, Body, New HtmlElement(Me, moFocused))
            End Get
        End Property

        Public Function GetElementById(id As String) As HtmlElement
            Return All.Item(id)
        End Function

        Public Function GetElementsByTagName(tagName As String) As HtmlElementCollection
            Return New HtmlElementCollection(Me, Dom.DocumentNode.Descendants(tagName.ToLowerInvariant()))
        End Function

        Friend Sub Focus(oNode As Hap.HtmlNode)
            moFocused = oNode
        End Sub

        ''' <summary>Enter in a focused field submits its form, through its first submit button; on a
        ''' button or link it clicks.</summary>
        Friend Sub EnterPressed()
            If moFocused Is Nothing Then Return
            If moFocused.Name <> "input" OrElse IsSubmitButton(moFocused) Then
                Call New HtmlElement(Me, moFocused).InvokeMember("click")
                Return
            End If
            Dim oForm As Hap.HtmlNode = moFocused.Ancestors("form").FirstOrDefault()
            If oForm Is Nothing Then Return
            Dim oButton As Hap.HtmlNode = oForm.Descendants().FirstOrDefault(Function(n) IsSubmitButton(n))
            Submit(oForm, oButton)
        End Sub

        Private Shared Function IsField(n As Hap.HtmlNode) As Boolean
            Return (n.Name = "input" AndAlso Attr(n, "type").ToLowerInvariant() <> "hidden") OrElse n.Name = "button" OrElse (n.Name = "a" AndAlso Attr(n, "href") <> "")
        End Function

        Friend Sub MoveFocus(bBack As Boolean)
            ' Tab order here is document order alone: tabindex is not read, disabled fields are
            ' not skipped, and select and textarea are never focused, where a browser honours
            ' tabindex, skips disabled fields and stops on those too.
            Dim aFields = Dom.DocumentNode.Descendants().Where(Function(n) IsField(n)).ToList()
            If bBack Then aFields.Reverse()
            If aFields.Count > 0 Then moFocused = aFields((aFields.IndexOf(moFocused) + 1) Mod aFields.Count)
        End Sub

        Friend Sub Type(c As Char)
            If moFocused Is Nothing OrElse moFocused.Name <> "input" OrElse IsSubmitButton(moFocused) Then Return
            Dim oField As New HtmlElement(Me, moFocused)
            Dim sValue As String = oField.GetAttribute("value")
            If Attr(moFocused, "type").ToLowerInvariant() = "checkbox" Then
                If c = " "c Then oField.InvokeMember("click")
            ElseIf c = ChrW(8) Then
                If sValue <> "" Then oField.SetAttribute("value", sValue.Substring(0, sValue.Length - 1))
            ElseIf Not Char.IsControl(c) Then
                ' maxlength is not read, so a field takes any number of typed characters, where a
                ' browser stops at that limit.
                oField.SetAttribute("value", sValue & c)
            End If
        End Sub

        ''' <summary>The body's text with its fields shown, for the screen.</summary>
        Friend Function ScreenText() As String
            Dim oBody As Hap.HtmlNode = Dom.DocumentNode.SelectSingleNode("//body")
            Dim sb As New StringBuilder
            HtmlElement.AddText(oBody, sb, True, Function(n)
                                                    Dim sType As String = Attr(n, "type").ToLowerInvariant()
                                                    Dim sMark As String = If(n Is moFocused, ">", "")
                                                    If n.Name = "a" Then Return If(n Is moFocused, ">", Nothing)
                                                    If sType = "hidden" Then Return ""
                                                    If sType = "checkbox" Then Return sMark & If(n.Attributes("checked") Is Nothing, "[ ]", "[x]")
                                                    If IsSubmitButton(n) OrElse n.Name = "button" Then Return sMark & "[ " & If(Attr(n, "value") = "", HtmlElement.TextOf(n), Attr(n, "value")) & " ]"
                                                    Return sMark & "[" & If(sType = "password", New String("*"c, Attr(n, "value").Length), Attr(n, "value")) & "]"
                                                End Function)
            Return HtmlElement.Lines(sb)
        End Function

        Friend Shared Function IsSubmitButton(n As Hap.HtmlNode) As Boolean
            Dim sType As String = n.GetAttributeValue("type", "").ToLowerInvariant()
            Return (n.Name = "input" AndAlso (sType = "submit" OrElse sType = "image")) OrElse (n.Name = "button" AndAlso (sType = "" OrElse sType = "submit"))
        End Function

        ''' <summary>Sends the form's fields with their current values, by its method, to its action.</summary>
        Friend Sub Submit(oForm As Hap.HtmlNode, oSubmitter As Hap.HtmlNode)
            Dim aFields As New List(Of String)
            For Each n As Hap.HtmlNode In oForm.Descendants().Where(Function(x) x.NodeType = Hap.HtmlNodeType.Element)
                Dim sName As String = Attr(n, "name")
                If sName = "" OrElse n.Attributes("disabled") IsNot Nothing Then Continue For
                Dim sType As String = Attr(n, "type").ToLowerInvariant()
                Dim sValue As String = Nothing
                Select Case n.Name
                    Case "input"
                        Select Case sType
                            Case "submit", "image", "button", "reset"
                                ' An image button is sent as its name and value here, where a
                                ' browser sends the click point as name.x and name.y instead.
                                If n Is oSubmitter Then sValue = Attr(n, "value")
                            Case "checkbox", "radio"
                                If n.Attributes("checked") IsNot Nothing Then sValue = If(n.Attributes("value") Is Nothing, "on", Attr(n, "value"))
                            Case "file"
                            Case Else
                                sValue = Attr(n, "value")
                        End Select
                    Case "button"
                        If n Is oSubmitter Then sValue = Attr(n, "value")
                    Case "textarea"
                        sValue = WebUtility.HtmlDecode(n.InnerText)
                    Case "select"
                        Dim aOptions = n.Descendants("option").ToList()
                        ' At most one option is sent, even from a multiple select, where a browser
                        ' sends every selected option.
                        Dim oOption = If(aOptions.FirstOrDefault(Function(o) o.Attributes("selected") IsNot Nothing), aOptions.FirstOrDefault())
                        If oOption IsNot Nothing Then sValue = If(oOption.Attributes("value") Is Nothing, HtmlElement.TextOf(oOption), Attr(oOption, "value"))
                End Select
                ' Uri.EscapeDataString writes a space as %20, where a browser's form encoding
                ' writes it as +.
                If sValue IsNot Nothing Then aFields.Add(Uri.EscapeDataString(sName) & "=" & Uri.EscapeDataString(sValue))
            Next
            Dim sData As String = String.Join("&", aFields)
            Dim sAction As String = Attr(oForm, "action")
            Dim oAction As Uri = If(sAction = "", BaseUri, New Uri(BaseUri, sAction))
            If Attr(oForm, "method").ToLowerInvariant() = "post" Then
                Browser.Go(oAction, "POST", sData)
            Else
                Browser.Go(New UriBuilder(oAction) With {.Query = sData}.Uri, "GET", Nothing)
            End If
        End Sub

        Friend Shared Function Attr(n As Hap.HtmlNode, sName As String) As String
            Dim a As Hap.HtmlAttribute = n.Attributes(sName)
            Return If(a Is Nothing, "", WebUtility.HtmlDecode(a.Value))
        End Function
    End Class

    Public NotInheritable Class HtmlElement
        Friend ReadOnly Node As Hap.HtmlNode
        Private ReadOnly moDocument As HtmlDocument

        Friend Sub New(oDocument As HtmlDocument, oNode As Hap.HtmlNode)
            moDocument = oDocument
            Node = oNode
        End Sub

        Public ReadOnly Property Id As String
            Get
                Return HtmlDocument.Attr(Node, "id")
            End Get
        End Property

        Public ReadOnly Property TagName As String
            Get
                Return Node.Name.ToUpperInvariant()
            End Get
        End Property

        Public Property InnerHtml As String
            Get
                Return Node.InnerHtml
            End Get
            Set(value As String)
                Node.InnerHtml = value
            End Set
        End Property

        Public ReadOnly Property OuterHtml As String
            Get
                Return Node.OuterHtml
            End Get
        End Property

        ''' <summary>The rendered text, as IE gives it: Nothing when there is none.</summary>
        Public ReadOnly Property InnerText As String
            Get
                Return TextOf(Node)
            End Get
        End Property

        Public ReadOnly Property OuterText As String
            Get
                Return TextOf(Node)
            End Get
        End Property

        Public ReadOnly Property Children As HtmlElementCollection
            Get
                Return New HtmlElementCollection(moDocument, Node.ChildNodes)
            End Get
        End Property

        Public Function GetElementsByTagName(tagName As String) As HtmlElementCollection
            Return New HtmlElementCollection(moDocument, Node.Descendants(tagName.ToLowerInvariant()))
        End Function

        ''' <summary>"" when absent; href, src and action come back as absolute addresses, as IE gives them.</summary>
        Public Function GetAttribute(attributeName As String) As String
            Dim sName As String = attributeName.ToLowerInvariant()
            Dim sValue As String = HtmlDocument.Attr(Node, sName)
            If sValue <> "" AndAlso (sName = "href" OrElse sName = "src" OrElse sName = "action") Then
                Dim oUri As Uri = Nothing
                If Uri.TryCreate(moDocument.BaseUri, sValue, oUri) Then sValue = oUri.AbsoluteUri
            End If
            Return sValue
        End Function

        Public Sub SetAttribute(attributeName As String, value As String)
            Node.SetAttributeValue(attributeName.ToLowerInvariant(), WebUtility.HtmlEncode(If(value, "")))
        End Sub

        Public Sub Focus()
            moDocument.Focus(Node)
        End Sub

        ''' <summary>"click" follows a link, submits through a submit button, or ticks a box.</summary>
        Public Function InvokeMember(methodName As String, ParamArray parameter() As Object) As Object
            ' Only "click" does anything, the parameters are ignored and Nothing always comes
            ' back; the real InvokeMember calls any named method of the element with the
            ' parameters and returns its result, and a click there also runs the element's onclick
            ' script, which never happens here.
            If methodName.ToLowerInvariant() = "click" Then
                Dim oLink As Hap.HtmlNode = Node.AncestorsAndSelf("a").FirstOrDefault()
                Dim sType As String = GetAttribute("type").ToLowerInvariant()
                If HtmlDocument.IsSubmitButton(Node) Then
                    Dim oForm As Hap.HtmlNode = Node.Ancestors("form").FirstOrDefault()
                    If oForm IsNot Nothing Then moDocument.Submit(oForm, Node)
                ElseIf Node.Name = "input" AndAlso sType = "checkbox" Then
                    If Node.Attributes("checked") Is Nothing Then SetAttribute("checked", "checked") Else Node.Attributes.Remove("checked")
                ElseIf oLink IsNot Nothing Then
                    Dim sHref As String = New HtmlElement(moDocument, oLink).GetAttribute("href")
                    ' A javascript: link does nothing here, where the real control runs its
                    ' script.
                    If sHref <> "" AndAlso Not sHref.StartsWith("javascript:", StringComparison.OrdinalIgnoreCase) Then moDocument.Browser.Navigate(sHref)
                End If
            End If
            Return Nothing
        End Function

        Private Shared ReadOnly msBlocks As New HashSet(Of String) From {"address", "blockquote", "body", "center", "dd", "div", "dl", "dt", "fieldset", "form", "h1", "h2", "h3", "h4", "h5", "h6", "hr", "html", "li", "ol", "option", "p", "pre", "table", "tbody", "tfoot", "thead", "tr", "ul", "caption"}

        ''' <summary>Text with runs of white space made one space, blocks on their own lines, trimmed.</summary>
        Friend Shared Function TextOf(oNode As Hap.HtmlNode) As String
            Dim sb As New StringBuilder
            AddText(oNode, sb, True, Nothing)
            Dim sText As String = Lines(sb)
            Return If(sText = "", Nothing, sText)
        End Function

        Friend Shared Function Lines(sb As StringBuilder) As String
            Return String.Join(vbCrLf, sb.ToString().Split(ChrW(10)).Select(Function(s) s.Trim()).Where(Function(s) s <> ""))
        End Function

        ''' <summary>Appends the node's text; fnField, when given, shows form fields (Nothing: as text).</summary>
        Friend Shared Sub AddText(n As Hap.HtmlNode, sb As StringBuilder, bTop As Boolean, fnField As Func(Of Hap.HtmlNode, String))
            Select Case n.NodeType
                Case Hap.HtmlNodeType.Text
                    sb.Append(Regex.Replace(WebUtility.HtmlDecode(n.InnerHtml), "\s+", " "))
                Case Hap.HtmlNodeType.Element, Hap.HtmlNodeType.Document
                    If Not bTop AndAlso (n.Name = "script" OrElse n.Name = "style" OrElse n.Name = "head") Then Return
                    If n.Name = "br" Then sb.Append(ChrW(10)) : Return
                    If fnField IsNot Nothing AndAlso (n.Name = "input" OrElse n.Name = "button" OrElse n.Name = "a") Then
                        Dim sField As String = fnField(n)
                        If n.Name <> "a" Then sb.Append(" " & sField & " ") : Return
                        sb.Append(sField)
                    End If
                    Dim bBlock As Boolean = msBlocks.Contains(n.Name)
                    If bBlock Then sb.Append(ChrW(10))
                    For Each c As Hap.HtmlNode In n.ChildNodes
                        AddText(c, sb, False, fnField)
                    Next
                    If bBlock Then sb.Append(ChrW(10))
                    If n.Name = "td" OrElse n.Name = "th" Then sb.Append(" ")
            End Select
        End Sub
    End Class

    Public NotInheritable Class HtmlElementCollection
        Implements IEnumerable

        Private ReadOnly maItems As List(Of HtmlElement)

        Friend Sub New(oDocument As HtmlDocument, aNodes As IEnumerable(Of Hap.HtmlNode))
            maItems = aNodes.Where(Function(n) n.NodeType = Hap.HtmlNodeType.Element).Select(Function(n) New HtmlElement(oDocument, n)).ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return maItems.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As HtmlElement
            Get
                Return maItems(index)
            End Get
        End Property

        ''' <summary>The first element with this id (any case), else with this name; Nothing if none.</summary>
        Default Public ReadOnly Property Item(elementId As String) As HtmlElement
            Get
                Return If(maItems.FirstOrDefault(Function(x) String.Equals(x.Id, elementId, StringComparison.OrdinalIgnoreCase)),
                          maItems.FirstOrDefault(Function(x) HtmlDocument.Attr(x.Node, "name") = elementId))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return maItems.GetEnumerator()
        End Function
    End Class

End Namespace
