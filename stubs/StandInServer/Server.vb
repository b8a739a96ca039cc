' The stand-in web server of GarneRen: it stands in, on this machine only, for the sites the program's
' WebBrowser visits (www.atmcd.com portal, gas.mcd.com sign-in and MFA, login.microsoftonline.com
' "stay signed in", www.qssweb.com ClearView). HttpListener on 127.0.0.1, on the ports of its command
' line. The WebBrowser stand-in (stubs/WebBrowser.vb) sends every public address here with the public
' host in X-Forwarded-Host; a request without it is for the host it reached (127.0.0.1:port).
' Every page is built from the data file (stubs/StandInData.xml) and the request; nothing is canned.
' Each site's pages live in their own file, in a class that implements IPages; all are found at start,
' so a new file of pages needs no change here.
'   mono StandInServer.exe <data file> <port> [<port> ...]
Imports System.Threading

Module Program
    Sub Main(args() As String)
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: StandInServer.exe <data file> <port> [<port> ...]")
            Environment.Exit(2)
        End If
        Server.Start(args(0), args.Skip(1).Select(Function(s) CInt(s)).ToArray())
        Console.WriteLine("Stand-in server on 127.0.0.1 port(s) " & String.Join(", ", args.Skip(1)))
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module

''' <summary>One file's pages: Serve answers the request and returns True, or returns False.</summary>
Public Interface IPages
    Function Serve(oRequest As Request, oServer As Server) As Boolean
End Interface

''' <summary>A session, a pending MFA or a one-time ticket, found by the token of a cookie or address.</summary>
Public Class Session
    Public Kind As String
    Public User As XElement
    Public Row As String
    Public App As String
    Public LastSeen As Date = Now
End Class

Public Class Server
    Private ReadOnly moListener As New HttpListener
    Private ReadOnly maPages As New List(Of IPages)
    Private ReadOnly moSessions As New Dictionary(Of String, Session)
    Private ReadOnly moRandom As New Random

    ''' <summary>The data file's root element.</summary>
    Public ReadOnly Data As XElement

    Private Sub New(sDataFile As String)
        Data = XDocument.Load(sDataFile).Root
        For Each t As Type In GetType(Server).Assembly.GetTypes()
            If t.IsClass AndAlso GetType(IPages).IsAssignableFrom(t) Then maPages.Add(CType(Activator.CreateInstance(t), IPages))
        Next
    End Sub

    Public Shared Function Start(sDataFile As String, ParamArray aPorts() As Integer) As Server
        Dim oServer As New Server(sDataFile)
        For Each iPort As Integer In aPorts
            oServer.moListener.Prefixes.Add("http://127.0.0.1:" & iPort & "/")
        Next
        oServer.moListener.Start()
        Dim oThread As New Thread(AddressOf oServer.Listen) With {.IsBackground = True}
        oThread.Start()
        Return oServer
    End Function

    Public Sub [Stop]()
        moListener.Close()
    End Sub

    Private Sub Listen()
        Try
            Do
                Dim oContext As HttpListenerContext = moListener.GetContext()
                ThreadPool.QueueUserWorkItem(Sub() Answer(oContext))
            Loop
        Catch ex As Exception
            ' The listener was closed.
        End Try
    End Sub

    Private Sub Answer(oContext As HttpListenerContext)
        Try
            Dim oRequest As New Request(oContext)
            Dim bServed As Boolean = False
            For Each oPages As IPages In maPages
                If oPages.Serve(oRequest, Me) Then bServed = True : Exit For
            Next
            If Not bServed Then oRequest.Page("Not found", "<h1>404</h1><p>" & Request.Encode(oRequest.Host & oRequest.Path) & " is not here.</p>", 404)
        Catch ex As Exception
            Try
                oContext.Response.StatusCode = 500
                oContext.Response.Close()
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>A new random token for a session of this kind.</summary>
    Public Function NewSession(sKind As String, oUser As XElement, Optional sRow As String = "", Optional sApp As String = "") As String
        SyncLock moSessions
            Dim sToken As String = ""
            For i As Integer = 1 To 24
                sToken &= "0123456789abcdef"(moRandom.Next(16))
            Next
            moSessions(sToken) = New Session With {.Kind = sKind, .User = oUser, .Row = sRow, .App = sApp}
            Return sToken
        End SyncLock
    End Function

    ''' <summary>The live session of this kind for the token, touched; Nothing if none. A session idle
    ''' longer than iIdleMinutes (when above 0) has ended.</summary>
    Public Function FindSession(sKind As String, sToken As String, Optional iIdleMinutes As Integer = 0) As Session
        SyncLock moSessions
            Dim oSession As Session = Nothing
            If sToken Is Nothing OrElse Not moSessions.TryGetValue(sToken, oSession) OrElse oSession.Kind <> sKind Then Return Nothing
            If iIdleMinutes > 0 AndAlso Now > oSession.LastSeen.AddMinutes(iIdleMinutes) Then
                moSessions.Remove(sToken)
                Return Nothing
            End If
            oSession.LastSeen = Now
            Return oSession
        End SyncLock
    End Function

    Public Sub EndSession(sToken As String)
        SyncLock moSessions
            moSessions.Remove(sToken)
        End SyncLock
    End Sub

    Public Function RandomNumber(iMax As Integer) As Integer
        SyncLock moSessions
            Return moRandom.Next(iMax)
        End SyncLock
    End Function
End Class

''' <summary>The request as the pages see it (public host, path, parameters, cookies) and its answer.</summary>
Public Class Request
    Public ReadOnly Host As String
    Public ReadOnly Path As String
    Public ReadOnly Method As String
    Public ReadOnly Parameters As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly moContext As HttpListenerContext

    Public Sub New(oContext As HttpListenerContext)
        moContext = oContext
        Dim oRequest As HttpListenerRequest = oContext.Request
        Host = If(oRequest.Headers("X-Forwarded-Host"), oRequest.Url.Authority).ToLowerInvariant()
        Path = oRequest.Url.AbsolutePath.ToLowerInvariant()
        Method = oRequest.HttpMethod.ToUpperInvariant()
        AddParameters(oRequest.Url.Query.TrimStart("?"c))
        If oRequest.HasEntityBody Then
            Using r As New IO.StreamReader(oRequest.InputStream, Text.Encoding.UTF8)
                AddParameters(r.ReadToEnd())
            End Using
        End If
    End Sub

    Private Sub AddParameters(sData As String)
        For Each sPair As String In sData.Split("&"c)
            If sPair = "" Then Continue For
            Dim a() As String = sPair.Split({"="c}, 2)
            Parameters(Uri.UnescapeDataString(a(0).Replace("+", " "))) = If(a.Length > 1, Uri.UnescapeDataString(a(1).Replace("+", " ")), "")
        Next
    End Sub

    ''' <summary>The parameter from the query or the posted form; "" when absent.</summary>
    Public Function Param(sName As String) As String
        Dim sValue As String = Nothing
        Return If(Parameters.TryGetValue(sName, sValue), sValue, "")
    End Function

    Public Function Cookie(sName As String) As String
        Dim oCookie As Cookie = moContext.Request.Cookies(sName)
        Return If(oCookie Is Nothing, Nothing, oCookie.Value)
    End Function

    Public Sub SetCookie(sName As String, sValue As String)
        moContext.Response.AppendHeader("Set-Cookie", sName & "=" & sValue & "; path=/")
    End Sub

    Public Sub Redirect(sUrl As String)
        moContext.Response.StatusCode = 302
        moContext.Response.AddHeader("Location", sUrl)
        moContext.Response.Close()
    End Sub

    ''' <summary>Answers with an HTML page of this title and body.</summary>
    Public Sub Page(sTitle As String, sBody As String, Optional iStatus As Integer = 200)
        Reply("<!DOCTYPE html>" & vbLf & "<html><head><meta charset=""utf-8""><title>" & Encode(sTitle) & "</title></head>" & vbLf & "<body>" & vbLf & sBody & vbLf & "</body></html>", "text/html; charset=utf-8", iStatus)
    End Sub

    Public Sub Reply(sText As String, sContentType As String, Optional iStatus As Integer = 200)
        Dim aBytes() As Byte = Text.Encoding.UTF8.GetBytes(sText)
        moContext.Response.StatusCode = iStatus
        moContext.Response.ContentType = sContentType
        moContext.Response.ContentLength64 = aBytes.Length
        moContext.Response.OutputStream.Write(aBytes, 0, aBytes.Length)
        moContext.Response.Close()
    End Sub

    Public Shared Function Encode(sText As String) As String
        Return WebUtility.HtmlEncode(sText)
    End Function
End Class
